-- Las mermas con los nombres de su sucursal y tipo (058 ucMermas, la lista).
CREATE OR REPLACE VIEW vw_AVI018MMA AS
SELECT m.IdMermaE, m.Almacen, IFNULL(a.Nombre, '') AS AlmacenNombre, m.Fecha, m.Descripcion, m.TipoDeMerma,
       IFNULL(t.Descripcion, '') AS TipoDeMermaDescripcion, m.Usuario, m.`Fecha de actualizacion` AS FechaDeActualizacion
  FROM AVI018MMA m
  LEFT JOIN AVI002ALM a ON a.Almacen = m.Almacen
  LEFT JOIN AVI018TDM t ON t.TipoDeMerma = m.TipoDeMerma;
