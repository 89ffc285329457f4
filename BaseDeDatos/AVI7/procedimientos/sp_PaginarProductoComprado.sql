-- Las partidas de compra de un producto, una página (042 clsMantProductos.PaginarProductoComprado;
-- 004 ucProductos elige de ellas la que abre el editor), con las columnas en el orden en que 004
-- frmListaDeProductos las lee (0-19): su costo final unitario y el de la partida en moneda nacional.
DROP PROCEDURE IF EXISTS sp_PaginarProductoComprado;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductoComprado(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pProducto VARCHAR(30))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM AVI014COMD WHERE Producto = pProducto;
    SELECT d.IdCompraE, d.IdCompraD, c.FechaSurtido, d.Producto, d.Descripcion, d.CodigoAlterno,
           c.Proveedor, IFNULL(v.Nombre, '') AS ProveedorNombre, d.Marca, IFNULL(m.Descripcion, '') AS DescripcionMarca,
           d.Departamento, IFNULL(p.Descripcion, '') AS DescripcionDepartamento,
           d.Familia, IFNULL(f.Descripcion, '') AS DescripcionFamilia, d.Cantidad AS PiezasSurtidas,
           CAST(d.Costo * (1 - d.PorcentajeDescuento / 100) * d.TipoCambio AS DECIMAL(18,6)) AS CostoFinalMN,
           CAST(d.Cantidad * d.Costo * (1 - d.PorcentajeDescuento / 100) * d.TipoCambio AS DECIMAL(18,6)) AS CostoTotalMN,
           d.Moneda, IFNULL(s.Descripcion, d.Moneda) AS MonedaDescripcion, d.TipoCambio
      FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
      LEFT JOIN AVI010PRV v ON v.Proveedor = c.Proveedor
      LEFT JOIN AVI013MAR m ON m.Marca = d.Marca
      LEFT JOIN AVI007DEP p ON p.Departamento = d.Departamento
      LEFT JOIN AVI008FAM f ON f.Familia = d.Familia
      LEFT JOIN SAT.SATMoneda s ON s.Moneda = d.Moneda
     WHERE d.Producto = pProducto
     ORDER BY d.IdCompraD DESC
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
