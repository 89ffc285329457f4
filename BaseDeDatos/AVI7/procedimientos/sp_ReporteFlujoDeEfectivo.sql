-- Flujo de efectivo (042 clsRptsVentas.ReporteFlujoDeEfectivo; 054 lo pasa al reporte como tabla IYE): los
-- ingresos por ventas del almacén en el periodo, por forma de pago; Concentrado 1 los suma en el
-- periodo, 0 los da por día.
DROP PROCEDURE IF EXISTS sp_ReporteFlujoDeEfectivo;
DELIMITER //
CREATE PROCEDURE sp_ReporteFlujoDeEfectivo(IN pAlmacen INT, IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT,
    IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE, IN pSoloLosPrimeros INT,
    IN pPrimeros INT, IN pOrden VARCHAR(50), IN pDireccion VARCHAR(50), IN pConcentrado INT)
BEGIN
    SELECT 'INGRESOS' AS Tipo,
           IF(pConcentrado = 1, NULL, DATE(e.FechaDeVenta)) AS Fecha,
           COALESCE(f.Descripcion, 'SIN FORMA DE PAGO') AS Concepto,
           COUNT(DISTINCT e.IdVentaE) AS Ventas,
           SUM(d.Importe) AS Importe
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
      LEFT JOIN FormasDePago f ON f.FormaDePago = e.FormaDePago
     WHERE e.Almacen = pAlmacen
       AND fn_EnPeriodo(e.FechaDeVenta, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
     GROUP BY IF(pConcentrado = 1, NULL, DATE(e.FechaDeVenta)), e.FormaDePago, f.Descripcion
     ORDER BY 2, 3;
END //
DELIMITER ;
