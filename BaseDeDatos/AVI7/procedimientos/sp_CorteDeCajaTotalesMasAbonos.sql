-- Lo cobrado en una caja en un día por forma de pago, ventas vigentes y abonos juntos, con el cambio
-- dado en efectivo (042 clsDSCorteDeCaja.DSCorteDeCajaTotales, tabla Totales del corte impreso).
DROP PROCEDURE IF EXISTS sp_CorteDeCajaTotalesMasAbonos;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaTotalesMasAbonos(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT pAlmacen AS Almacen, pCaja AS Caja, pFecha AS Fecha, p.FormaDePagoP AS FormaDePago,
           COALESCE(MAX(f.Descripcion), p.FormaDePagoP) AS DescripcionFDP,
           SUM(p.Pagado) AS Pagado, SUM(p.PagadoMN) AS PagadoMN,
           SUM(IF(p.FormaDePagoP = '01', c.Cambio / c.PagosEnEfectivo, 0)) AS Cambio,
           SUM(IF(p.FormaDePagoP = '01', c.CambioMN / c.PagosEnEfectivo, 0)) AS CambioMN
      FROM Pagos p
      JOIN VentasE v ON v.IdVentaE = p.IdVentaE
      JOIN (SELECT IdVentaE, IdAbonoE, SUM(Pagado) - MAX(Monto) AS Cambio, SUM(PagadoMN) - MAX(MontoMN) AS CambioMN,
                   SUM(FormaDePagoP = '01') AS PagosEnEfectivo
              FROM Pagos GROUP BY IdVentaE, IdAbonoE) c ON c.IdVentaE = p.IdVentaE AND c.IdAbonoE = p.IdAbonoE
      LEFT JOIN FormasDePago f ON f.FormaDePago = CAST(p.FormaDePagoP AS UNSIGNED)
     WHERE p.Almacen = pAlmacen AND p.Caja = pCaja AND DATE(p.FechaPago) = pFecha
       AND (p.IdAbonoE > 0 OR v.OperacionCancelada = FALSE)
     GROUP BY p.FormaDePagoP
     ORDER BY p.FormaDePagoP;
END //
DELIMITER ;
