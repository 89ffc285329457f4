-- Existencias por venta (042 clsAVI7N.clsMantExistencias.ConsultaExistenciasXAPFV; 055 ucExistenciasPorVenta):
-- las ventas no canceladas de una sucursal (0, todas) en el día pFechaVenta (dd-mm-aaaa), cada una sobre sus
-- renglones, y de cada producto lo comprado, recibido y enviado por traspaso y por conversión, vendido, de merma,
-- agregado o restado por inventario físico y lo que queda en esa sucursal (como sp_ConsultaExistenciasXA).
DROP PROCEDURE IF EXISTS sp_ConsultaExistenciasXAPFV;
DELIMITER //
CREATE PROCEDURE sp_ConsultaExistenciasXAPFV(IN pAlmacen INT, IN pFechaVenta VARCHAR(10))
BEGIN
    SELECT v.IdVentaE, v.Almacen, IFNULL(a.Nombre, '') AS AlmacenNombre, DATE(v.FechaDeVenta) AS `Fecha de venta`,
           DATE_FORMAT(v.FechaDeVenta, '%H:%i:%s') AS `Hora de venta`,
           (SELECT SUM(t.Importe) FROM VentasD t WHERE t.IdVentaE = v.IdVentaE) AS ImporteVentaG,
           (SELECT SUM(t.Importe) FROM VentasD t WHERE t.IdVentaE = v.IdVentaE) * v.TipoCambio AS ImporteVentaGMN,
           v.Moneda, v.TipoCambio, IFNULL(v.MetodoDePago, '') AS MetodoDePago, IFNULL(f.Descripcion, '') AS FormaDePagoDescripcion,
           d.Producto, d.Descripcion, d.Importe AS ImporteVenta, d.Importe * d.TipoCambio AS ImporteventaMN,
           IFNULL(x.Surtidas, 0) AS PiezasSurtidas, 0 AS PiezasDProveedor, IFNULL(x.Recibidas, 0) AS PiezasATraspasadas,
           IFNULL(x.Enviadas, 0) AS PiezasRTraspasadas, IFNULL(x.AConvertidas, 0) AS PiezasAConvertidas,
           IFNULL(x.RConvertidas, 0) AS PiezasRConvertidas,
           IFNULL(x.Vendidas, 0) AS PiezasVendidas, 0 AS PiezasDCliente, IFNULL(x.Merma, 0) AS PiezasMerma,
           IFNULL(x.AInventario, 0) AS PiezasAInventario, IFNULL(x.RInventario, 0) AS PiezasRInventario,
           IFNULL(x.Surtidas + x.Recibidas - x.Enviadas + x.AConvertidas - x.RConvertidas - x.Vendidas - x.Merma
                  + x.AInventario - x.RInventario, 0) AS PiezasExistencia, 0 AS PiezasApartado
      FROM VentasE v
      JOIN VentasD d ON d.IdVentaE = v.IdVentaE
      LEFT JOIN AVI002ALM a ON a.Almacen = v.Almacen
      LEFT JOIN FormasDePago f ON f.FormaDePago = v.FormaDePago
      LEFT JOIN (SELECT m.Almacen, m.Producto, SUM(m.Surtidas) AS Surtidas, SUM(m.Recibidas) AS Recibidas,
                        SUM(m.Enviadas) AS Enviadas, SUM(m.AConvertidas) AS AConvertidas, SUM(m.RConvertidas) AS RConvertidas,
                        SUM(m.Vendidas) AS Vendidas, SUM(m.Merma) AS Merma, SUM(m.AInventario) AS AInventario,
                        SUM(m.RInventario) AS RInventario
                   FROM (SELECT c.Almacen, t.Producto, IF(c.TipoDeDocumento IN ('TR', 'TA', 'CR', 'CA'), 0, t.Cantidad) AS Surtidas,
                                IF(c.TipoDeDocumento = 'TA', t.Cantidad, 0) AS Recibidas,
                                IF(c.TipoDeDocumento = 'TR', -t.Cantidad, 0) AS Enviadas,
                                IF(c.TipoDeDocumento = 'CA', t.Cantidad, 0) AS AConvertidas,
                                IF(c.TipoDeDocumento = 'CR', -t.Cantidad, 0) AS RConvertidas, 0 AS Vendidas, 0 AS Merma,
                                0 AS AInventario, 0 AS RInventario
                           FROM AVI014COMD t JOIN AVI014COM c ON c.IdCompraE = t.IdCompraE
                         UNION ALL
                         SELECT e.Almacen, t.Producto, 0, 0, 0, 0, 0, t.Cantidad, 0, 0, 0
                           FROM VentasD t JOIN VentasE e ON e.IdVentaE = t.IdVentaE
                          WHERE NOT e.OperacionCancelada
                         UNION ALL
                         SELECT e.Almacen, t.Producto, 0, 0, 0, 0, 0, 0, t.PiezasMerma, 0, 0
                           FROM AVI018MMAD t JOIN AVI018MMA e ON e.IdMermaE = t.IdMermaE
                         UNION ALL
                         SELECT c.Almacen, t.Producto, 0, 0, 0, 0, 0, 0, 0, i.CantidadAgregada, i.CantidadRestada
                           FROM AVI016INVM i JOIN AVI014COMD t ON t.IdCompraD = i.IdCompraD
                           JOIN AVI014COM c ON c.IdCompraE = t.IdCompraE) m
                  GROUP BY m.Almacen, m.Producto) x ON x.Almacen = v.Almacen AND x.Producto = d.Producto
     WHERE NOT v.OperacionCancelada
       AND (IFNULL(pAlmacen, 0) = 0 OR v.Almacen = pAlmacen)
       AND DATE(v.FechaDeVenta) = STR_TO_DATE(pFechaVenta, '%d-%m-%Y')
     ORDER BY v.IdVentaE, d.IdVentaD;
END //
DELIMITER ;
