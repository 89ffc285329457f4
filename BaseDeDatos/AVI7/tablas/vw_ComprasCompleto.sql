-- El catálogo de productos (004 ucProductos, sp_PaginarProductos): la última partida comprada de
-- cada producto, con las columnas en el orden en que la rejilla las lee.
CREATE OR REPLACE VIEW vw_ComprasCompleto AS
SELECT d.Producto, d.Descripcion, d.CodigoAlterno, d.Marca, m.Descripcion AS DescripcionMarca,
       d.Departamento, p.Descripcion AS DescripcionDepartamento, d.Familia, f.Descripcion AS DescripcionFamilia,
       d.Moneda, d.Moneda AS MonedaDescripcion, d.TipoCambio, d.KitArmado, c.TipoDeDocumento,
       d.IdCompraE, d.IdCompraD
  FROM AVI014COMD d
  JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
  LEFT JOIN AVI013MAR m ON m.Marca = d.Marca
  LEFT JOIN AVI007DEP p ON p.Departamento = d.Departamento
  LEFT JOIN AVI008FAM f ON f.Familia = d.Familia
 WHERE d.IdCompraD = (SELECT MAX(u.IdCompraD) FROM AVI014COMD u WHERE u.Producto = d.Producto);
