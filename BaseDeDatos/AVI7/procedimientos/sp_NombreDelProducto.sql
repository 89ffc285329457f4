-- La descripción de un producto (042 clsMantProductos.NombreDelProducto y
-- clsMantCompras.NombreDelProducto).
DROP PROCEDURE IF EXISTS sp_NombreDelProducto;
DELIMITER //
CREATE PROCEDURE sp_NombreDelProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT Producto, Descripcion FROM AVI015PRO WHERE Producto = pProducto;
END //
DELIMITER ;
