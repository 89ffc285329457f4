-- Los movimientos por inventario físico (AVI016INVM) con el producto contado (AVI016INVD), su anaquel, y el
-- valor a costo y a precio de venta de lo ajustado; su fecha es el día, que la pantalla filtra por días
-- (085 ucMovimientos).
CREATE OR REPLACE VIEW vw_AVI016INVM AS
SELECT m.IdInventarioE, m.IdInventarioD, m.IdCompraE, m.IdCompraD, d.Producto, IFNULL(p.Descripcion, '') AS Descripcion,
       d.ExistenciaSistema, d.ExistenciaCaptura, d.ExistenciaVerificacion, DATE(m.Fecha) AS Fecha,
       m.CantidadAgregada, m.MotivoDeAgregar, m.CantidadRestada, m.MotivoDeRestar,
       d.PrecioCompra, (m.CantidadAgregada - m.CantidadRestada) * d.PrecioCompra AS TotalCompra,
       d.PrecioVenta, (m.CantidadAgregada - m.CantidadRestada) * d.PrecioVenta AS TotalVenta,
       d.Almacen, d.Nave, d.Zona, d.Anaquel
  FROM AVI016INVM m
  JOIN AVI016INVD d ON d.IdInventarioD = m.IdInventarioD
  LEFT JOIN AVI015PRO p ON p.Producto = d.Producto;
