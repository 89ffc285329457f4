-- Existencia de cada producto en cada sucursal: lo comprado (AVI014COMD) menos lo vendido en ventas no
-- canceladas (VentasD), lo dado por merma (AVI018MMAD) y lo devuelto al proveedor (AVI014DEVD), más o menos
-- lo que un inventario físico ajustó en sus renglones de compra (AVI016INVM); nada apartado (055
-- ucConsExistencias).
CREATE OR REPLACE VIEW vw_ExistenciasPorProductoPorAlmacen AS
SELECT m.Almacen, m.Producto, p.Descripcion, SUM(m.Piezas) AS PiezasExistencia, 0 AS PiezasApartado
  FROM (SELECT c.Almacen, d.Producto, d.Cantidad AS Piezas
          FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
        UNION ALL
        SELECT v.Almacen, d.Producto, -d.Cantidad
          FROM VentasD d JOIN VentasE v ON v.IdVentaE = d.IdVentaE
         WHERE NOT v.OperacionCancelada
        UNION ALL
        SELECT e.Almacen, d.Producto, -d.PiezasMerma
          FROM AVI018MMAD d JOIN AVI018MMA e ON e.IdMermaE = d.IdMermaE
        UNION ALL
        SELECT c.Almacen, d.Producto, i.CantidadAgregada - i.CantidadRestada
          FROM AVI016INVM i JOIN AVI014COMD d ON d.IdCompraD = i.IdCompraD JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
        UNION ALL
        SELECT c.Almacen, d.Producto, -r.Cantidad
          FROM AVI014DEVD r JOIN AVI014COMD d ON d.IdCompraD = r.IdCompraDO
          JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE) m
  JOIN AVI015PRO p ON p.Producto = m.Producto
 GROUP BY m.Almacen, m.Producto, p.Descripcion;
