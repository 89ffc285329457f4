-- Los abonos a ventas a crédito cobrados en una caja en un día (042 clsDSDetalleMovimientos, tabla Abonos de
-- 084): cada pago con su venta, su abono y su forma de pago.
DROP PROCEDURE IF EXISTS sp_DetalleDeMovimientosAbonos;
DELIMITER //
CREATE PROCEDURE sp_DetalleDeMovimientosAbonos(IN pAlmacen INT, IN pCaja INT, IN pFechaPago DATE)
BEGIN
    SELECT p.IdVentaE, p.IdAbonoE, TIME(p.FechaPago) AS Hora, p.FormaDePagoP AS FormaDePago, p.PagadoMN AS Pagado
      FROM Pagos p
     WHERE p.IdAbonoE > 0 AND p.Almacen = pAlmacen AND p.Caja = pCaja AND DATE(p.FechaPago) = pFechaPago
     ORDER BY p.IdVentaE, p.IdAbonoE, p.IdPagoE;
END //
DELIMITER ;
