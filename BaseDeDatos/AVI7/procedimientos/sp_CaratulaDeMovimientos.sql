-- Carátula de los movimientos de una caja en un día (042 clsDSDetalleMovimientos.DSDetalleMovimientos, tabla
-- Caratula de 084): lo cobrado por forma de pago, en ventas vigentes (no las que sp_CancelarVenta canceló) y en
-- abonos, y su total.
DROP PROCEDURE IF EXISTS sp_CaratulaDeMovimientos;
DELIMITER //
CREATE PROCEDURE sp_CaratulaDeMovimientos(IN pAlmacen INT, IN pCaja INT, IN pFechaPago DATE)
BEGIN
    SELECT p.FormaDePagoP AS FormaDePago, COALESCE(MAX(f.Descripcion), p.FormaDePagoP) AS Descripcion,
           SUM(IF(p.IdAbonoE = 0, p.PagadoMN, 0)) AS Ventas, SUM(IF(p.IdAbonoE > 0, p.PagadoMN, 0)) AS Abonos,
           SUM(p.PagadoMN) AS Total
      FROM Pagos p
      JOIN VentasE v ON v.IdVentaE = p.IdVentaE
      LEFT JOIN FormasDePago f ON f.FormaDePago = CAST(p.FormaDePagoP AS UNSIGNED)
     WHERE p.Almacen = pAlmacen AND p.Caja = pCaja AND DATE(p.FechaPago) = pFechaPago
       AND (p.IdAbonoE > 0 OR v.OperacionCancelada = FALSE)
     GROUP BY p.FormaDePagoP
     ORDER BY p.FormaDePagoP;
END //
DELIMITER ;
