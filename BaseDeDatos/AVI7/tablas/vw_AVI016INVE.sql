-- Los inventarios físicos de cada sucursal con su tipo, su número de anaqueles y los totales de lo contado
-- (AVI016INVD, como vw_AVI016INVAxIcT); su fecha es el día, que las pantallas filtran por días; 085
-- ucInventarios, ucAplicarInventarios.
CREATE OR REPLACE VIEW vw_AVI016INVE AS
SELECT i.Almacen, IFNULL(a.Nombre, '') AS Nombre, i.IdInventarioE, DATE(i.Fecha) AS Fecha, i.Descripcion, i.TipoDeInventario,
       IFNULL(t.Descripcion, '') AS TipoDeInventarioDescripcion,
       (SELECT COUNT(*) FROM AVI016INVA n WHERE n.IdInventarioE = i.IdInventarioE) AS Anaqueles,
       IFNULL(d.ExistenciaSistema, 0) AS ExistenciaSistema, IFNULL(d.ExistenciaCaptura, 0) AS ExistenciaCaptura,
       IFNULL(d.ExistenciaVerificacion, 0) AS ExistenciaVerificacion, IFNULL(d.TotalCompra, 0) AS TotalCompra,
       IFNULL(d.TotalVenta, 0) AS TotalVenta,
       i.UsuarioDeApertura, i.Aplicado, i.FechaDeAplicacion, i.UsuarioDeAplicacion
  FROM AVI016INVE i
  LEFT JOIN (SELECT IdInventarioE, SUM(ExistenciaSistema) AS ExistenciaSistema, SUM(ExistenciaCaptura) AS ExistenciaCaptura,
                    SUM(ExistenciaVerificacion) AS ExistenciaVerificacion,
                    SUM(IFNULL(ExistenciaVerificacion, ExistenciaCaptura) * PrecioCompra) AS TotalCompra,
                    SUM(IFNULL(ExistenciaVerificacion, ExistenciaCaptura) * PrecioVenta) AS TotalVenta
               FROM AVI016INVD GROUP BY IdInventarioE) d ON d.IdInventarioE = i.IdInventarioE
  LEFT JOIN AVI002ALM a ON a.Almacen = i.Almacen
  LEFT JOIN AVI016TDI t ON t.TipoDeInventario = i.TipoDeInventario;
