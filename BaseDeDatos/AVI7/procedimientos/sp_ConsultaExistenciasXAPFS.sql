-- Existencias por compra (042 clsAVI7N.clsMantExistencias.ConsultaExistenciasXAPFS; 055 ucExistenciasPorCompra):
-- cada renglón de las compras de una sucursal (0, todas), de un proveedor (0, todos) y surtidas entre dos
-- fechas (sin fechas, todas), con los totales de su compra y sus piezas compradas (las de una conversión, CA,
-- como recibidas por conversión), enviadas por traspaso o por conversión, vendidas, de merma, agregadas o
-- restadas por inventario físico y en existencia (vw_ExistenciasPorCompraD); los traspasos mismos (TR, TA) no
-- se listan.
DROP PROCEDURE IF EXISTS sp_ConsultaExistenciasXAPFS;
DELIMITER //
CREATE PROCEDURE sp_ConsultaExistenciasXAPFS(IN pAlmacen INT, IN pProveedor INT, IN pFechaDesde DATETIME, IN pFechaHasta DATETIME)
BEGIN
    SELECT c.IdCompraE, c.Almacen AS AlmacenCompra, IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Proveedor,
           IFNULL(p.Nombre, '') AS ProveedorNombre, IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion,
           IFNULL(c.FechaSurtido, c.Fecha) AS FechaSurtido, c.PorcentajeDescuento, c.TotalSurtido AS CostoFinal,
           c.TotalSurtido * c.TipoCambio AS CostoFinalMN, c.Moneda, c.TipoCambio, c.MetodoDePago,
           IFNULL(c.FormaDePago, '') AS FormaDePagoDescripcion,
           IF(c.TipoDeDocumento = 'CA', 0, s.PiezasTSurtidasOriginal) AS PiezasTSurtidas, 0 AS PiezasTDProveedor, 0 AS PiezasATTraspasadas,
           s.PiezasTSurtidasOriginal - s.PiezasTSurtidas - s.PiezasTRConvertidas AS PiezasRTTraspasadas,
           IF(c.TipoDeDocumento = 'CA', s.PiezasTSurtidasOriginal, 0) AS PiezasATConvertidas, s.PiezasTRConvertidas AS PiezasRTConvertidas,
           s.PiezasTVendidas, 0 AS PiezasTDCliente, s.PiezasTMerma, s.PiezasTAInventario, s.PiezasTRInventario,
           s.PiezasTSurtidas - s.PiezasTVendidas - s.PiezasTMerma + s.PiezasTAInventario - s.PiezasTRInventario AS PiezasTExistencia,
           0 AS PiezasTApartado,
           d.IdCompraD, d.Descripcion, d.Costo AS DCostoFinal, d.Costo * d.TipoCambio AS DCostoFinalMN,
           IF(c.TipoDeDocumento = 'CA', 0, d.Cantidad) AS PiezasSurtidas, 0 AS PiezasDProveedor, 0 AS PiezasATraspasadas,
           d.Cantidad - e.PiezasSurtidas - e.PiezasRConvertidas AS PiezasRTraspasadas,
           IF(c.TipoDeDocumento = 'CA', d.Cantidad, 0) AS PiezasAConvertidas, e.PiezasRConvertidas, e.PiezasVendidas, 0 AS PiezasDCliente,
           e.PiezasMerma, e.PiezasAInventario, e.PiezasRInventario,
           e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario AS PiezasExistencia,
           0 AS PiezasApartado
      FROM AVI014COM c
      JOIN AVI014COMD d ON d.IdCompraE = c.IdCompraE
      JOIN vw_ExistenciasPorCompraD e ON e.IdCompraD = d.IdCompraD
      JOIN (SELECT x.IdCompraE, SUM(x.PiezasSurtidas) AS PiezasTSurtidas, SUM(y.Cantidad) AS PiezasTSurtidasOriginal,
                   SUM(x.PiezasVendidas) AS PiezasTVendidas, SUM(x.PiezasMerma) AS PiezasTMerma,
                   SUM(x.PiezasRConvertidas) AS PiezasTRConvertidas, SUM(x.PiezasAInventario) AS PiezasTAInventario,
                   SUM(x.PiezasRInventario) AS PiezasTRInventario
              FROM vw_ExistenciasPorCompraD x JOIN AVI014COMD y ON y.IdCompraD = x.IdCompraD
             GROUP BY x.IdCompraE) s ON s.IdCompraE = c.IdCompraE
      LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
     WHERE IFNULL(c.TipoDeDocumento, '') NOT IN ('TR', 'TA')
       AND (IFNULL(pAlmacen, 0) = 0 OR c.Almacen = pAlmacen)
       AND (IFNULL(pProveedor, 0) = 0 OR c.Proveedor = pProveedor)
       AND (pFechaDesde IS NULL OR IFNULL(c.FechaSurtido, c.Fecha) >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR IFNULL(c.FechaSurtido, c.Fecha) < DATE(pFechaHasta) + INTERVAL 1 DAY)
     ORDER BY c.IdCompraE, d.IdCompraD;
END //
DELIMITER ;
