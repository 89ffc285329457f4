-- Un documento de compra (una conversión CR o CA, un traspaso) con sus piezas, como lo lista
-- sp_ConsultaCompras (042 clsMantCompras.DSConsultaCompraPorTraspaso, tabla Compras; 029 ucConvertirProducto
-- al consultar); sus renglones los da sp_ConsultaProductosParaTraspaso.
DROP PROCEDURE IF EXISTS sp_ConsultaComprasPorTraspaso;
DELIMITER //
CREATE PROCEDURE sp_ConsultaComprasPorTraspaso(IN pIdCompraE INT)
BEGIN
    SELECT c.IdCompraE, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.Almacen AS AlmacenCompra,
           IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Fecha, c.TipoDeDocumento,
           IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.SFactura, c.NFactura, c.Remision,
           c.OrdenDeCompra, c.FechaSurtido, c.TotalSurtido, c.Moneda, c.TipoCambio,
           0 AS PorcentajeDescuento, c.TotalSurtido AS TotalCostoFinal, c.TotalSurtido AS TotalCostoFinalMN,
           IFNULL(SUM(e.PiezasSurtidas), 0) AS PiezasTSurtidas, 0 AS PiezasTDProveedor, 0 AS PiezasATTraspasadas,
           0 AS PiezasRTTraspasadas, 0 AS PiezasATConvertidas, 0 AS PiezasRTConvertidas,
           IFNULL(SUM(e.PiezasVendidas), 0) AS PiezasTVendidas, 0 AS PiezasTDCliente, 0 AS PiezasTAInventario,
           0 AS PiezasTRInventario, IFNULL(SUM(e.PiezasMerma), 0) AS PiezasTMerma,
           IFNULL(SUM(e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario), 0) AS PiezasTExistencia,
           0 AS PiezasTApartado, c.Situacion, c.FechaIngreso, c.UsuarioIngreso, c.IdCompraEO,
           c.TotalPagado, c.APartirDe, 0 AS `Equivalencia en dias`
      FROM AVI014COM c
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
      LEFT JOIN vw_ExistenciasPorCompraD e ON e.IdCompraE = c.IdCompraE
     WHERE c.IdCompraE = pIdCompraE
     GROUP BY c.IdCompraE;
END //
DELIMITER ;
