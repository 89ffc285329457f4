-- Los inventarios físicos de cada sucursal con su tipo y su número de anaqueles (085 ucInventarios).
CREATE OR REPLACE VIEW vw_AVI016INVE AS
SELECT i.Almacen, IFNULL(a.Nombre, '') AS Nombre, i.IdInventarioE, i.Fecha, i.Descripcion, i.TipoDeInventario,
       IFNULL(t.Descripcion, '') AS TipoDeInventarioDescripcion,
       (SELECT COUNT(*) FROM AVI016INVA n WHERE n.IdInventarioE = i.IdInventarioE) AS Anaqueles,
       i.UsuarioDeApertura, i.Aplicado, i.FechaDeAplicacion, i.UsuarioDeAplicacion
  FROM AVI016INVE i
  LEFT JOIN AVI002ALM a ON a.Almacen = i.Almacen
  LEFT JOIN AVI016TDI t ON t.TipoDeInventario = i.TipoDeInventario;
