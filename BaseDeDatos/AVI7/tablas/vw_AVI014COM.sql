-- Los documentos de compra con los nombres de su sucursal y proveedor y sus piezas (029 ucConversiones,
-- la lista de conversiones CR/CA, que firma las piezas según el documento).
CREATE OR REPLACE VIEW vw_AVI014COM AS
SELECT c.IdCompraE, c.Almacen AS AlmacenCompra, IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Proveedor,
       IFNULL(p.Nombre, '') AS ProveedorNombre, c.TipoDeDocumento, c.Fecha, c.Remision, c.FechaPedido,
       c.TotalSurtido AS CostoFinal, c.TotalSurtido * c.TipoCambio AS CostoFinalMN, 0 AS ValorTotalVentaL0,
       c.Moneda, '' AS MonedaDescripcion, c.TipoCambio,
       IFNULL((SELECT SUM(ABS(d.Cantidad)) FROM AVI014COMD d WHERE d.IdCompraE = c.IdCompraE), 0) AS PiezasTSurtidas,
       c.Situacion, c.UsuarioIngreso, c.FechaIngreso, c.IdCompraEO, c.Usuario,
       c.`Fecha de actualizacion` AS FechaDeActualizacion
  FROM AVI014COM c
  LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
  LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor;
