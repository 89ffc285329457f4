-- Los productos y servicios pagados en las cajas de un almacén (caja 0: todas) entre dos fechas, de la
-- categoría y subcategoría elegidas (nulas: todas), con su cantidad e importe (042
-- clsMantProductosYServicios.RSProductosYServiciosEgresados; 014 lo pasa al reporte como tabla PYS).
DROP PROCEDURE IF EXISTS sp_ProductosYServiciosEgresados;
DELIMITER //
CREATE PROCEDURE sp_ProductosYServiciosEgresados(IN pAlmacen INT, IN pCaja INT, IN pFechaDesde DATETIME,
    IN pFechaHasta DATETIME, IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10))
BEGIN
    SELECT d.Codigo, MAX(d.Descripcion) AS Descripcion, MAX(p.Categoria) AS Categoria, MAX(c.Descripcion) AS DescripcionCategoria,
           MAX(p.SubCategoria) AS SubCategoria, MAX(s.Descripcion) AS DescripcionSubCategoria,
           SUM(d.Cantidad) AS Cantidad, SUM(d.PrecioFinalMN) AS Importe
      FROM PagosPOSE e
      JOIN PagosPOSD d ON d.IdPOSE = e.IdPOSE
      LEFT JOIN ProductosYServicios p ON p.Codigo = d.Codigo
      LEFT JOIN CategoriasPYS c ON c.Categoria = p.Categoria
      LEFT JOIN SubCategoriasPYS s ON s.Categoria = p.Categoria AND s.SubCategoria = p.SubCategoria
     WHERE e.Almacen = pAlmacen AND (COALESCE(pCaja, 0) = 0 OR e.Caja = pCaja) AND e.Cancelado = FALSE
       AND DATE(e.FechaDePago) BETWEEN DATE(pFechaDesde) AND DATE(pFechaHasta)
       AND (COALESCE(pCategoria, '') = '' OR p.Categoria = pCategoria)
       AND (COALESCE(pSubCategoria, '') = '' OR p.SubCategoria = pSubCategoria)
     GROUP BY d.Codigo
     ORDER BY d.Codigo;
END //
DELIMITER ;
