-- Lo cobrado en las ventas vigentes de una caja en un día, por forma de pago (042
-- clsDSCorteDeCaja, tabla Totales de 060 ucCorteDeCaja). El cambio de cada venta (lo pagado de
-- más) se da en efectivo y cuenta en la forma 01, repartido entre sus pagos en efectivo.
DROP PROCEDURE IF EXISTS sp_CorteDeCajaTotales;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaTotales(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT pAlmacen AS Almacen, pCaja AS Caja, pFecha AS Fecha, p.FormaDePagoP AS FormaDePago,
           COALESCE(MAX(f.Descripcion), p.FormaDePagoP) AS DescripcionFDP,
           SUM(p.Pagado) AS Pagado, SUM(p.PagadoMN) AS PagadoMN,
           SUM(IF(p.FormaDePagoP = '01', c.Cambio / c.PagosEnEfectivo, 0)) AS Cambio,
           SUM(IF(p.FormaDePagoP = '01', c.CambioMN / c.PagosEnEfectivo, 0)) AS CambioMN
      FROM Pagos p
      JOIN VentasE v ON v.IdVentaE = p.IdVentaE AND v.OperacionCancelada = FALSE
      JOIN (SELECT IdVentaE, SUM(Pagado) - MAX(Monto) AS Cambio, SUM(PagadoMN) - MAX(MontoMN) AS CambioMN,
                   SUM(FormaDePagoP = '01') AS PagosEnEfectivo
              FROM Pagos WHERE IdAbonoE = 0 GROUP BY IdVentaE) c ON c.IdVentaE = p.IdVentaE
      LEFT JOIN FormasDePago f ON f.FormaDePago = CAST(p.FormaDePagoP AS UNSIGNED)
     WHERE p.IdAbonoE = 0 AND v.Almacen = pAlmacen AND v.Caja = pCaja AND DATE(v.FechaDeVenta) = pFecha
     GROUP BY p.FormaDePagoP
     ORDER BY p.FormaDePagoP;
END //
DELIMITER ;
