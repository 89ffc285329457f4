-- La compra de la que salen los renglones de una merma, con sus piezas (042 clsMantCompras.DSConsultaComprasPorMerma,
-- tabla Compras; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_ConsultaComprasPorMerma;
DELIMITER //
CREATE PROCEDURE sp_ConsultaComprasPorMerma(IN pIdMermaE INT)
BEGIN
    SELECT c.IdCompraE, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.Almacen AS AlmacenCompra,
           IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Fecha, c.TipoDeDocumento,
           IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.SFactura, c.NFactura, c.Remision,
           c.OrdenDeCompra, c.FechaPedido, c.FechaSurtido, c.TotalPedido, c.TotalSurtido, 0 AS Anticipo,
           c.TotalSurtido AS ACredito, c.TotalSurtido AS TotalPagado, 0 AS PorcentajeDescuento,
           0 AS TotalImporteDescuentoMN, 'MXN' AS Moneda, 1 AS TipoCambio, 0 AS Plazo, '' AS PeriodoDeTiempoDescripcion,
           SUM(e.PiezasSurtidas) AS PiezasTSurtidas, SUM(e.PiezasDProveedor) AS PiezasTDProveedor, SUM(e.PiezasVendidas) AS PiezasTVendidas,
           0 AS PiezasTDCliente, SUM(e.PiezasAInventario) AS PiezasTAInventario, SUM(e.PiezasRInventario) AS PiezasTRInventario,
           SUM(e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario - e.PiezasDProveedor) AS PiezasTExistencia, 0 AS PiezasTApartado,
           c.TotalSurtido AS TotalPrecioFinalMN, c.TotalSurtido AS TotalPrecioFinalME, 'I' AS Situacion,
           c.Fecha AS FechaIngreso, '' AS UsuarioIngreso, NULL AS APartirDe, 0 AS `Equivalencia en dias`, NULL AS IdCompraEO
      FROM AVI014COM c
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
      JOIN vw_ExistenciasPorCompraD e ON e.IdCompraE = c.IdCompraE
     WHERE c.IdCompraE IN (SELECT IdCompraE FROM AVI018MMAD WHERE IdMermaE = pIdMermaE)
     GROUP BY c.IdCompraE
     ORDER BY c.IdCompraE;
END //
DELIMITER ;
