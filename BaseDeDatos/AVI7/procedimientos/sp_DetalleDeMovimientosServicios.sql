-- Los pagos de servicios cobrados en una caja en un día (042 clsDSDetalleMovimientos, tabla Servicios de 084).
DROP PROCEDURE IF EXISTS sp_DetalleDeMovimientosServicios;
DELIMITER //
CREATE PROCEDURE sp_DetalleDeMovimientosServicios(IN pAlmacen INT, IN pCaja INT, IN pFechaPago DATE)
BEGIN
    SELECT IdPOSE, TIME(FechaDePago) AS Hora, Conceptos, ValorTotalMN AS ValorTotal, Cancelado
      FROM PagosPOSE
     WHERE Almacen = pAlmacen AND Caja = pCaja AND DATE(FechaDePago) = pFechaPago
     ORDER BY IdPOSE;
END //
DELIMITER ;
