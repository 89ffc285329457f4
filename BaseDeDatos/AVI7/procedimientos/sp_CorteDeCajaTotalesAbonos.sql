-- Lo cobrado en abonos en una caja en un día, por forma de pago (042 clsDSCorteDeCaja, tabla
-- TotalesAbonos de 060 ucCorteDeCaja); el cambio de cada abono cuenta en la forma 01.
DROP PROCEDURE IF EXISTS sp_CorteDeCajaTotalesAbonos;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaTotalesAbonos(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT pAlmacen AS Almacen, pCaja AS Caja, pFecha AS Fecha, p.FormaDePagoP AS FormaDePago,
           COALESCE(MAX(f.Descripcion), p.FormaDePagoP) AS DescripcionFDP,
           SUM(p.Pagado) AS Pagado, SUM(p.PagadoMN) AS PagadoMN,
           SUM(IF(p.FormaDePagoP = '01', c.Cambio / c.PagosEnEfectivo, 0)) AS Cambio,
           SUM(IF(p.FormaDePagoP = '01', c.CambioMN / c.PagosEnEfectivo, 0)) AS CambioMN
      FROM Pagos p
      JOIN (SELECT IdVentaE, IdAbonoE, SUM(Pagado) - MAX(Monto) AS Cambio, SUM(PagadoMN) - MAX(MontoMN) AS CambioMN,
                   SUM(FormaDePagoP = '01') AS PagosEnEfectivo
              FROM Pagos WHERE IdAbonoE > 0 GROUP BY IdVentaE, IdAbonoE) c ON c.IdVentaE = p.IdVentaE AND c.IdAbonoE = p.IdAbonoE
      LEFT JOIN FormasDePago f ON f.FormaDePago = CAST(p.FormaDePagoP AS UNSIGNED)
     WHERE p.IdAbonoE > 0 AND p.Almacen = pAlmacen AND p.Caja = pCaja AND DATE(p.FechaPago) = pFecha
     GROUP BY p.FormaDePagoP
     ORDER BY p.FormaDePagoP;
END //
DELIMITER ;
