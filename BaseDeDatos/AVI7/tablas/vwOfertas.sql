-- Las ofertas con los nombres de su sucursal y clasificación, en el orden de columnas de la rejilla de
-- 053 ucOfertas (Oferta repite el número para sus condiciones de búsqueda).
CREATE OR REPLACE VIEW vwOfertas AS
SELECT o.IdOfertaE, o.Descripcion AS DescripcionOferta, o.Almacen, a.Nombre AS AlmacenNombre,
       IFNULL(o.Departamento, 0) AS Departamento, IFNULL(d.Descripcion, '') AS DepartamentoDescripcion,
       IFNULL(o.Familia, 0) AS Familia, IFNULL(f.Descripcion, '') AS FamiliaDescripcion,
       IFNULL(o.Marca, 0) AS Marca, IFNULL(m.Descripcion, '') AS MarcaDescripcion,
       o.TipoDeOferta, CASE o.TipoDeOferta WHEN 1 THEN 'PORCENTAJE' ELSE 'PIEZAS' END AS TipoDeOfertaDescripcion,
       o.FechaIniciar, o.FechaTerminar, o.SoloEfectivo, o.Usuario,
       o.`Fecha de actualizacion` AS FechaActualizacion, o.IdOfertaE AS Oferta
  FROM OfertasE o
  LEFT JOIN AVI002ALM a ON a.Almacen = o.Almacen
  LEFT JOIN AVI007DEP d ON d.Departamento = o.Departamento
  LEFT JOIN AVI008FAM f ON f.Familia = o.Familia
  LEFT JOIN AVI013MAR m ON m.Marca = o.Marca;
