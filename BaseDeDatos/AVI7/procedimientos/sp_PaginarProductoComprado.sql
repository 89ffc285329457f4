-- Las partidas de compra de un producto, una página (042 clsMantProductos.PaginarProductoComprado;
-- 004 ucProductos elige de ellas la que abre el editor).
DROP PROCEDURE IF EXISTS sp_PaginarProductoComprado;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductoComprado(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pProducto VARCHAR(30))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM AVI014COMD WHERE Producto = pProducto;
    SELECT d.IdCompraE, d.IdCompraD, d.Producto, d.Descripcion, c.Fecha, d.Cantidad, d.Costo, d.Moneda, d.TipoCambio
      FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
     WHERE d.Producto = pProducto
     ORDER BY d.IdCompraD DESC
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
