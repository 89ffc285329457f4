-- Existencia de cada producto sumada en todas las sucursales (Almacen 0; 055 ucConsExistencias, Todos).
CREATE OR REPLACE VIEW vw_ExistenciasTotalesProducto AS
SELECT 0 AS Almacen, Producto, Descripcion, SUM(PiezasExistencia) AS PiezasExistencia,
       SUM(PiezasApartado) AS PiezasApartado
  FROM vw_ExistenciasPorProductoPorAlmacen
 GROUP BY Producto, Descripcion;
