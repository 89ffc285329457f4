-- Flujo de efectivo (042 clsRptsVentas.ReporteFlujoDeEfectivo; 054 lo pasa al reporte como tabla IYE): los
-- ingresos por ventas del almacén en el periodo, por forma de pago; Concentrado 1 los suma en el
-- periodo, 0 los da por día. En el orden y la dirección elegidos (Descripcion: el concepto, Cantidad: las
-- ventas, Importe; Producto, que aquí no hay, deja el de la fecha y el concepto), solo los primeros Primeros
-- cuando SoloLosPrimeros es 1, como sp_ReporteGeneralDeCompras.
DROP PROCEDURE IF EXISTS sp_ReporteFlujoDeEfectivo;
DELIMITER //
CREATE PROCEDURE sp_ReporteFlujoDeEfectivo(IN pAlmacen INT, IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT,
    IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE, IN pSoloLosPrimeros INT,
    IN pPrimeros INT, IN pOrden VARCHAR(50), IN pDireccion VARCHAR(50), IN pConcentrado INT)
BEGIN
    DECLARE vLimite INT DEFAULT IF(pSoloLosPrimeros = 1, pPrimeros, 2147483647);
    DECLARE vSigno INT DEFAULT IF(pDireccion = 'Descendente', -1, 1);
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
     ORDER BY CASE pOrden WHEN 'Cantidad' THEN vSigno * COUNT(DISTINCT e.IdVentaE) WHEN 'Importe' THEN vSigno * SUM(d.Importe) END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = 1 THEN COALESCE(f.Descripcion, 'SIN FORMA DE PAGO') END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = -1 THEN COALESCE(f.Descripcion, 'SIN FORMA DE PAGO') END DESC,
              CASE WHEN vSigno = 1 THEN IF(pConcentrado = 1, NULL, DATE(e.FechaDeVenta)) END,
              CASE WHEN vSigno = -1 THEN IF(pConcentrado = 1, NULL, DATE(e.FechaDeVenta)) END DESC,
              CASE WHEN vSigno = 1 THEN COALESCE(f.Descripcion, 'SIN FORMA DE PAGO') END,
              CASE WHEN vSigno = -1 THEN COALESCE(f.Descripcion, 'SIN FORMA DE PAGO') END DESC
     LIMIT vLimite;
END //
DELIMITER ;
