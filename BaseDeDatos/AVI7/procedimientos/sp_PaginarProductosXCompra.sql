-- Una página de las partidas de una compra con su presentación, costos e impuestos trasladados;
-- pPageCount devuelve las páginas (042 clsMantCompras.PaginarProductosXCompra; 057 ucIngresarCompra
-- y ucCompraIndividual).
DROP PROCEDURE IF EXISTS sp_PaginarProductosXCompra;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductosXCompra(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pIdCompraE INT)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT CEILING(COUNT(*) / pPageSize) INTO pPageCount FROM AVI014COMD WHERE IdCompraE = pIdCompraE;
    SELECT d.IdCompraD, d.Cantidad AS PiezasSurtidas, d.Producto, d.Descripcion, IFNULL(r.Descripcion, '') AS Presentacion,
           d.Contenido AS ContenidoDeLaPresentacion, d.ClaveUnidad, d.Costo, d.Costo * d.TipoCambio AS CostoMN,
           d.PorcentajeDescuento, IFNULL(i.Trasladado, 0) AS ImpTraTotal, IFNULL(i.Trasladado, 0) * d.TipoCambio AS ImpTraTotalMN,
           d.Cantidad * d.Costo + IFNULL(i.Trasladado, 0) AS CostoTotal,
           (d.Cantidad * d.Costo + IFNULL(i.Trasladado, 0)) * d.TipoCambio AS CostoTotalMN, d.ClaveProdServ
      FROM AVI014COMD d
      LEFT JOIN AVI009PRE r ON r.Presentacion = d.Presentacion
      LEFT JOIN (SELECT IdCompraD, SUM(Importe) AS Trasladado FROM AVI014COMDIMP
                  WHERE IdCompraE = pIdCompraE AND TipoDeImpuesto = 'T' GROUP BY IdCompraD) i ON i.IdCompraD = d.IdCompraD
     WHERE d.IdCompraE = pIdCompraE
     ORDER BY d.IdCompraD
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
