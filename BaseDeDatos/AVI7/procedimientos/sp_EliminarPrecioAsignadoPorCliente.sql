-- Quita el precio asignado de un producto a un cliente (042 clsMantPreciosPC.EliminarPrecioPorCliente).
DROP PROCEDURE IF EXISTS sp_EliminarPrecioAsignadoPorCliente;
DELIMITER //
CREATE PROCEDURE sp_EliminarPrecioAsignadoPorCliente(IN pCliente INT, IN pProducto VARCHAR(30))
BEGIN
    DELETE FROM AVI023CLIP WHERE Cliente = pCliente AND Producto = pProducto;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
