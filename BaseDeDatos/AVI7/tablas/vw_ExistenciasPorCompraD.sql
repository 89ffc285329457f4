-- Existencia de cada renglón de compra: lo surtido (AVI014COMD) menos lo enviado de él por traspaso (los
-- renglones en negativo que lo nombran en IdCompraDO, 093), lo vendido de él en ventas no canceladas
-- (VentasD.IdCompraD) y lo dado por merma (AVI018MMAD); 058 la muestra al capturar una merma.
CREATE OR REPLACE VIEW vw_ExistenciasPorCompraD AS
SELECT d.IdCompraE, d.IdCompraD, c.Almacen, d.Producto,
       d.Cantidad + IFNULL((SELECT SUM(t.Cantidad) FROM AVI014COMD t
                             WHERE t.IdCompraDO = d.IdCompraD AND t.Cantidad < 0), 0) AS PiezasSurtidas,
       IFNULL((SELECT SUM(v.Cantidad) FROM VentasD v JOIN VentasE e ON e.IdVentaE = v.IdVentaE
                WHERE v.IdCompraD = d.IdCompraD AND NOT e.OperacionCancelada), 0) AS PiezasVendidas,
       IFNULL((SELECT SUM(m.PiezasMerma) FROM AVI018MMAD m WHERE m.IdCompraD = d.IdCompraD), 0) AS PiezasMerma
  FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
 WHERE d.Cantidad >= 0;
