-- El catálogo de productos (004 ucProductos, sp_PaginarProductos): la última partida comprada de
-- cada producto, con las columnas en el orden en que la rejilla las lee. Detrás de ellas, los datos
-- de su compra con sus importes y piezas, que lee la búsqueda de compras de una devolución a
-- proveedor (068 ucAgregarDevolucionTP, con Distinct: un renglón por compra; su Fecha es el día, que el
-- filtro de fechas de la pantalla compara con sus dos días). Una compra sin ninguna última partida
-- (sus productos se compraron de nuevo después) queda en un renglón sin producto, que el catálogo,
-- que busca por producto o descripción, no muestra. Sus piezas surtidas son las de sus renglones,
-- menos lo enviado de ellos por traspaso o subdivisión (como en vw_ExistenciasPorCompraD).
CREATE OR REPLACE VIEW vw_ComprasCompleto AS
SELECT d.Producto, d.Descripcion, d.CodigoAlterno, d.Marca, m.Descripcion AS DescripcionMarca,
       d.Departamento, p.Descripcion AS DescripcionDepartamento, d.Familia, f.Descripcion AS DescripcionFamilia,
       d.Moneda, d.Moneda AS MonedaDescripcion, d.TipoCambio, d.KitArmado, c.TipoDeDocumento,
       c.IdCompraE, d.IdCompraD,
       c.Proveedor, IFNULL(v.Nombre, '') AS ProveedorNombre, DATE(c.Fecha) AS Fecha, c.Almacen AS AlmacenCompra,
       IFNULL(a.Nombre, '') AS AlmacenNombreCompra, IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion,
       c.SFactura, c.NFactura, c.Remision, c.OrdenDeCompra, c.FechaPedido, c.FechaSurtido, c.TotalPedido,
       c.TotalSurtido, c.Anticipo, IFNULL(x.TotalAPagar - x.Anticipo, 0) AS ACredito, c.TotalPagado,
       c.PorcentajeDescuento, s.DescuentoMN AS TotalImporteDescuentoMN, c.Plazo,
       IFNULL(pt.Descripcion, '') AS PeriodoDeTiempoDescripcion, s.Surtidas AS PiezasTSurtidas,
       s.Devueltas AS PiezasTDProveedor, s.Vendidas AS PiezasTVendidas, 0 AS PiezasTDCliente,
       s.AInventario AS PiezasTAInventario, s.RInventario AS PiezasTRInventario, s.Merma AS PiezasTMerma,
       s.Surtidas - s.Vendidas - s.Merma + s.AInventario - s.RInventario - s.Devueltas AS PiezasTExistencia,
       0 AS PiezasTApartado,
       s.PrecioFinalME * c.TipoCambio AS TotalPrecioFinalMN, s.PrecioFinalME AS TotalPrecioFinalME,
       c.Situacion, c.UsuarioIngreso, c.FechaIngreso, c.APartirDe,
       IFNULL(pt.EquivalenciaEnDias, 0) AS `Equivalencia en dias`, NULL AS IdCompraEO, NULL AS IdCompraDO
  FROM AVI014COM c
  LEFT JOIN AVI014COMD d ON d.IdCompraE = c.IdCompraE
        AND d.IdCompraD = (SELECT MAX(u.IdCompraD) FROM AVI014COMD u WHERE u.Producto = d.Producto)
  LEFT JOIN AVI013MAR m ON m.Marca = d.Marca
  LEFT JOIN AVI007DEP p ON p.Departamento = d.Departamento
  LEFT JOIN AVI008FAM f ON f.Familia = d.Familia
  LEFT JOIN AVI010PRV v ON v.Proveedor = c.Proveedor
  LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
  LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
  LEFT JOIN AVI016CXP x ON x.IdCompraE = c.IdCompraE
  LEFT JOIN PeriodosDeTiempo pt ON pt.Periodo = c.PeriodoDeTiempo
  JOIN (SELECT u.IdCompraE,
               SUM(IF(u.Cantidad >= 0, u.Cantidad + IFNULL((SELECT SUM(t.Cantidad) FROM AVI014COMD t
                                       WHERE t.IdCompraDO = u.IdCompraD AND t.Cantidad < 0), 0), 0)) AS Surtidas,
               SUM(u.Cantidad * u.Costo * u.PorcentajeDescuento / 100 * u.TipoCambio) AS DescuentoMN,
               SUM(u.Cantidad * u.Costo * (1 - u.PorcentajeDescuento / 100)) AS PrecioFinalME,
               SUM(IFNULL((SELECT SUM(r.Cantidad) FROM VentasD r JOIN VentasE e ON e.IdVentaE = r.IdVentaE
                            WHERE r.IdCompraD = u.IdCompraD AND NOT e.OperacionCancelada), 0)) AS Vendidas,
               SUM(IFNULL((SELECT SUM(r.PiezasMerma) FROM AVI018MMAD r WHERE r.IdCompraD = u.IdCompraD), 0)) AS Merma,
               SUM(IFNULL((SELECT SUM(r.CantidadAgregada) FROM AVI016INVM r WHERE r.IdCompraD = u.IdCompraD), 0)) AS AInventario,
               SUM(IFNULL((SELECT SUM(r.CantidadRestada) FROM AVI016INVM r WHERE r.IdCompraD = u.IdCompraD), 0)) AS RInventario,
               SUM(IFNULL((SELECT SUM(r.Cantidad) FROM AVI014DEVD r WHERE r.IdCompraDO = u.IdCompraD), 0)) AS Devueltas
          FROM AVI014COMD u GROUP BY u.IdCompraE) s ON s.IdCompraE = c.IdCompraE;
