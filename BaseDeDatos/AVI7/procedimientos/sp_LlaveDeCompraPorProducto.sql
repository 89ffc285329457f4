-- La última partida comprada de un producto en un almacén (042 clsMantProductos.LlaveDeCompraPorProducto;
-- 004 ucProductos abre sus listas de precios).
DROP PROCEDURE IF EXISTS sp_LlaveDeCompraPorProducto;
DELIMITER //
CREATE PROCEDURE sp_LlaveDeCompraPorProducto(IN pAlmacen INT, IN pProducto VARCHAR(30))
BEGIN
    SELECT d.IdCompraE, d.IdCompraD
      FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
     WHERE d.Producto = pProducto AND c.Almacen = pAlmacen
     ORDER BY d.IdCompraD DESC
     LIMIT 1;
END //
DELIMITER ;
