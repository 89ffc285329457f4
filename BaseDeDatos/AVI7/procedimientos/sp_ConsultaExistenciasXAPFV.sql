-- Existencias por venta (042 clsAVI7N.clsMantExistencias.ConsultaExistenciasXAPFV; 055 ucExistenciasPorVenta):
-- las ventas no canceladas de una sucursal (0, todas) en el día pFechaVenta (dd-mm-aaaa), cada una sobre sus
-- renglones, y de cada producto lo comprado, recibido y enviado por traspaso, vendido, de merma y lo que queda
-- en esa sucursal (como sp_ConsultaExistenciasXA).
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
           IFNULL(x.Enviadas, 0) AS PiezasRTraspasadas, 0 AS PiezasAConvertidas, 0 AS PiezasRConvertidas,
           IFNULL(x.Vendidas, 0) AS PiezasVendidas, 0 AS PiezasDCliente, IFNULL(x.Merma, 0) AS PiezasMerma,
           0 AS PiezasAInventario, 0 AS PiezasRInventario,
           IFNULL(x.Surtidas + x.Recibidas - x.Enviadas - x.Vendidas - x.Merma, 0) AS PiezasExistencia, 0 AS PiezasApartado
      FROM VentasE v
      JOIN VentasD d ON d.IdVentaE = v.IdVentaE
      LEFT JOIN AVI002ALM a ON a.Almacen = v.Almacen
      LEFT JOIN FormasDePago f ON f.FormaDePago = v.FormaDePago
      LEFT JOIN (SELECT m.Almacen, m.Producto, SUM(m.Surtidas) AS Surtidas, SUM(m.Recibidas) AS Recibidas,
                        SUM(m.Enviadas) AS Enviadas, SUM(m.Vendidas) AS Vendidas, SUM(m.Merma) AS Merma
                   FROM (SELECT c.Almacen, t.Producto, IF(c.TipoDeDocumento IN ('TR', 'TA'), 0, t.Cantidad) AS Surtidas,
                                IF(c.TipoDeDocumento = 'TA', t.Cantidad, 0) AS Recibidas,
                                IF(c.TipoDeDocumento = 'TR', -t.Cantidad, 0) AS Enviadas, 0 AS Vendidas, 0 AS Merma
                           FROM AVI014COMD t JOIN AVI014COM c ON c.IdCompraE = t.IdCompraE
                         UNION ALL
                         SELECT e.Almacen, t.Producto, 0, 0, 0, t.Cantidad, 0
                           FROM VentasD t JOIN VentasE e ON e.IdVentaE = t.IdVentaE
                          WHERE NOT e.OperacionCancelada
                         UNION ALL
                         SELECT e.Almacen, t.Producto, 0, 0, 0, 0, t.PiezasMerma
                           FROM AVI018MMAD t JOIN AVI018MMA e ON e.IdMermaE = t.IdMermaE) m
                  GROUP BY m.Almacen, m.Producto) x ON x.Almacen = v.Almacen AND x.Producto = d.Producto
     WHERE NOT v.OperacionCancelada
       AND (IFNULL(pAlmacen, 0) = 0 OR v.Almacen = pAlmacen)
       AND DATE(v.FechaDeVenta) = STR_TO_DATE(pFechaVenta, '%d-%m-%Y')
     ORDER BY v.IdVentaE, d.IdVentaD;
END //
DELIMITER ;
