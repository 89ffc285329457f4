-- Los documentos de compra para sus listas: los traspasos entre sucursales (093 ucTransferencias), el envío
-- (TR) y la entrada (TA) con la sucursal que recibe (AlmacenCompra) y la que envía (Proveedor), y las
-- conversiones CR/CA (029 ucConversiones, que firma las piezas según el documento) con su sucursal y su
-- proveedor; sus nombres, totales y piezas (en negativo las que salen).
CREATE OR REPLACE VIEW vw_AVI014COM AS
SELECT c.IdCompraE, c.TipoDeDocumento, IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion,
       IF(c.TipoDeDocumento = 'TR', c.Proveedor, c.Almacen) AS AlmacenCompra,
       IFNULL(r.Nombre, '') AS AlmacenNombreCompra,
       IF(c.TipoDeDocumento = 'TR', c.Almacen, c.Proveedor) AS Proveedor,
       IF(c.TipoDeDocumento IN ('TR', 'TA'), IFNULL(o.Nombre, ''), IFNULL(p.Nombre, '')) AS ProveedorNombre,
       c.Fecha, c.Remision, c.FechaPedido,
       c.TotalSurtido AS CostoFinal, c.TotalSurtido * c.TipoCambio AS CostoFinalMN, 0 AS ValorTotalVentaL0,
       c.Moneda, '' AS MonedaDescripcion, c.TipoCambio,
       IFNULL((SELECT SUM(ABS(d.Cantidad)) FROM AVI014COMD d WHERE d.IdCompraE = c.IdCompraE), 0) AS PiezasTSurtidas,
       IFNULL((SELECT SUM(d.Cantidad) FROM AVI014COMD d WHERE d.IdCompraE = c.IdCompraE), 0) AS PiezasTExistencia,
       0 AS PiezasTApartado,
       c.Situacion, c.UsuarioIngreso, c.FechaIngreso, c.IdCompraEO, c.Usuario,
       c.`Fecha de actualizacion` AS FechaDeActualizacion
  FROM AVI014COM c
  LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
  LEFT JOIN AVI002ALM r ON r.Almacen = IF(c.TipoDeDocumento = 'TR', c.Proveedor, c.Almacen)
  LEFT JOIN AVI002ALM o ON o.Almacen = IF(c.TipoDeDocumento = 'TR', c.Almacen, c.Proveedor)
  LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor;
