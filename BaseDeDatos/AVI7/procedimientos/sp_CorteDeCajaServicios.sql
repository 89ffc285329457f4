-- Los pagos de servicios vigentes cobrados en una caja en un día (042 clsDSCorteDeCaja, tabla
-- Servicios de 060 ucCorteDeCaja).
DROP PROCEDURE IF EXISTS sp_CorteDeCajaServicios;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaServicios(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT IdPOSE, DATE(FechaDePago) AS Fecha, TIME(FechaDePago) AS Hora, Almacen, Caja, Conceptos, ValorTotal, ValorTotalMN
      FROM PagosPOSE
     WHERE Almacen = pAlmacen AND Caja = pCaja AND DATE(FechaDePago) = pFecha AND Cancelado = FALSE
     ORDER BY IdPOSE;
END //
DELIMITER ;
