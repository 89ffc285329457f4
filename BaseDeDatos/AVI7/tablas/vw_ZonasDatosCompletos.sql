-- Las zonas con su nave y su almacén, la lista de 064 ucZonas (por 042 clsAccesarBdD.ProcesarCatalogo).
CREATE OR REPLACE VIEW vw_ZonasDatosCompletos AS
SELECT z.Almacen, a.Nombre, z.IdNave, n.Descripcion AS NaveDescripcion, n.Ubicacion AS NaveUbicacion,
       n.Activo AS NaveActivo, z.IdZona, z.Descripcion AS ZonaDescripcion, z.Activo AS ZonaActivo
  FROM AVI002ZNA z
  JOIN AVI002NAV n ON n.Almacen = z.Almacen AND n.IdNave = z.IdNave
  LEFT JOIN AVI002ALM a ON a.Almacen = z.Almacen;
