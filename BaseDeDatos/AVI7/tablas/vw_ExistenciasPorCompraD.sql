-- Existencia de cada renglón de compra: lo surtido (AVI014COMD) menos lo enviado de él por traspaso o
-- subdivisión (los renglones en negativo que lo nombran en IdCompraDO, 093 y 104), lo vendido de él en ventas
-- no canceladas (VentasD.IdCompraD), lo dado por merma (AVI018MMAD) y lo devuelto al proveedor (AVI014DEVD);
-- 058 la muestra al capturar una merma. Lo que un inventario físico le agrega o le resta (AVI016INVM) va
-- aparte, en PiezasAInventario y PiezasRInventario; lo que de lo enviado salió por conversión (CR, 029), en
-- PiezasRConvertidas.
CREATE OR REPLACE VIEW vw_ExistenciasPorCompraD AS
SELECT d.IdCompraE, d.IdCompraD, c.Almacen, d.Producto,
       d.Cantidad + IFNULL((SELECT SUM(t.Cantidad) FROM AVI014COMD t
                             WHERE t.IdCompraDO = d.IdCompraD AND t.Cantidad < 0), 0) AS PiezasSurtidas,
       IFNULL((SELECT SUM(v.Cantidad) FROM VentasD v JOIN VentasE e ON e.IdVentaE = v.IdVentaE
                WHERE v.IdCompraD = d.IdCompraD AND NOT e.OperacionCancelada), 0) AS PiezasVendidas,
       IFNULL((SELECT SUM(m.PiezasMerma) FROM AVI018MMAD m WHERE m.IdCompraD = d.IdCompraD), 0) AS PiezasMerma,
       IFNULL((SELECT SUM(i.CantidadAgregada) FROM AVI016INVM i WHERE i.IdCompraD = d.IdCompraD), 0) AS PiezasAInventario,
       IFNULL((SELECT SUM(i.CantidadRestada) FROM AVI016INVM i WHERE i.IdCompraD = d.IdCompraD), 0) AS PiezasRInventario,
       IFNULL((SELECT SUM(r.Cantidad) FROM AVI014DEVD r WHERE r.IdCompraDO = d.IdCompraD), 0) AS PiezasDProveedor,
       IFNULL((SELECT -SUM(t.Cantidad) FROM AVI014COMD t JOIN AVI014COM k ON k.IdCompraE = t.IdCompraE
                WHERE t.IdCompraDO = d.IdCompraD AND t.Cantidad < 0 AND k.TipoDeDocumento = 'CR'), 0) AS PiezasRConvertidas
  FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
 WHERE d.Cantidad >= 0;
