-- General de compras (042 clsRptsCompras.ReporteGeneralDeCompras; 124 lo pasa al reporte como tabla Compras):
-- lo comprado en el almacén y el periodo; Concentrado 1 lo suma por producto, 0 da cada renglón con su fecha,
-- proveedor y documento. En el orden y la dirección elegidos (Producto, Descripcion, Cantidad o Importe;
-- Ascendente o Descendente), solo los primeros Primeros cuando SoloLosPrimeros es 1.
DROP PROCEDURE IF EXISTS sp_ReporteGeneralDeCompras;
DELIMITER //
CREATE PROCEDURE sp_ReporteGeneralDeCompras(IN pAlmacen INT, IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT,
    IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE, IN pSoloLosPrimeros INT,
    IN pPrimeros INT, IN pOrden VARCHAR(50), IN pDireccion VARCHAR(50), IN pConcentrado INT)
BEGIN
    DECLARE vLimite INT DEFAULT IF(pSoloLosPrimeros = 1, pPrimeros, 2147483647);
    DECLARE vSigno INT DEFAULT IF(pDireccion = 'Descendente', -1, 1);
    SELECT IF(pConcentrado = 1, NULL, DATE(e.Fecha)) AS Fecha, IF(pConcentrado = 1, NULL, e.Proveedor) AS Proveedor,
           IF(pConcentrado = 1, NULL, MAX(v.Nombre)) AS Nombre, IF(pConcentrado = 1, NULL, COALESCE(e.NFactura, e.Remision)) AS Documento,
           d.Producto, MAX(d.Descripcion) AS Descripcion, SUM(d.Cantidad) AS Cantidad, SUM(d.Importe) AS Importe
      FROM AVI014COM e
      JOIN AVI014COMD d ON d.IdCompraE = e.IdCompraE
      LEFT JOIN AVI010PRV v ON v.Proveedor = e.Proveedor
     WHERE e.Almacen = pAlmacen
       AND fn_EnPeriodo(e.Fecha, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
     GROUP BY d.Producto, IF(pConcentrado = 1, 0, d.IdCompraD)
     ORDER BY CASE pOrden WHEN 'Cantidad' THEN vSigno * SUM(d.Cantidad) WHEN 'Importe' THEN vSigno * SUM(d.Importe) END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = 1 THEN MAX(d.Descripcion) END,
              CASE WHEN pOrden = 'Descripcion' AND vSigno = -1 THEN MAX(d.Descripcion) END DESC,
              CASE WHEN vSigno = 1 THEN d.Producto END,
              CASE WHEN vSigno = -1 THEN d.Producto END DESC
     LIMIT vLimite;
END //
DELIMITER ;
