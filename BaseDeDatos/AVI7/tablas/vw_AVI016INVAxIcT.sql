-- Los anaqueles de cada inventario físico con sus nombres y los totales de lo contado en ellos
-- (AVI016INVD): artículos, existencias del sistema, capturada y verificada, valor a costo y a precio de
-- venta de lo contado (la verificación o, sin ella, la captura); 085 ucInventarios, ucAplicarInventarios.
CREATE OR REPLACE VIEW vw_AVI016INVAxIcT AS
SELECT a.IdInventarioE, a.Almacen, IFNULL(l.Nombre, '') AS AlmacenNombre,
       a.Nave, IFNULL(n.Descripcion, '') AS NaveDescripcion, a.Zona, IFNULL(z.Descripcion, '') AS ZonaDescripcion,
       a.Anaquel, IFNULL(s.Descripcion, '') AS AnaquelDescripcion,
       COUNT(d.IdInventarioD) AS Articulos,
       IFNULL(SUM(d.ExistenciaSistema), 0) AS ExistenciaSistema,
       IFNULL(SUM(d.ExistenciaCaptura), 0) AS ExistenciaCaptura,
       IFNULL(SUM(d.ExistenciaVerificacion), 0) AS ExistenciaVerificacion,
       IFNULL(SUM(IFNULL(d.ExistenciaVerificacion, d.ExistenciaCaptura) * d.PrecioCompra), 0) AS TotalCompra,
       IFNULL(SUM(IFNULL(d.ExistenciaVerificacion, d.ExistenciaCaptura) * d.PrecioVenta), 0) AS TotalVenta,
       a.Aplicado + 0 AS Aplicado
  FROM AVI016INVA a
  LEFT JOIN AVI002ALM l ON l.Almacen = a.Almacen
  LEFT JOIN AVI002NAV n ON n.Almacen = a.Almacen AND n.IdNave = a.Nave
  LEFT JOIN AVI002ZNA z ON z.Almacen = a.Almacen AND z.IdNave = a.Nave AND z.IdZona = a.Zona
  LEFT JOIN AVI002ANA s ON s.Almacen = a.Almacen AND s.IdNave = a.Nave AND s.IdZona = a.Zona AND s.IdAnaquel = a.Anaquel
  LEFT JOIN AVI016INVD d ON d.IdInventarioE = a.IdInventarioE AND d.Almacen = a.Almacen AND d.Nave = a.Nave
                        AND d.Zona = a.Zona AND d.Anaquel = a.Anaquel
 GROUP BY a.IdInventarioE, a.Almacen, l.Nombre, a.Nave, n.Descripcion, a.Zona, z.Descripcion, a.Anaquel, s.Descripcion, a.Aplicado;
