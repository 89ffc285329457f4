-- Los productos con su descripción y código alterno que la copia local AVI7Lite.db guarda para buscarlos
-- sin el servidor (042 clsMantProductos.ProductosParaSQLite; 110 clsMantProductos.VerificaContenidoProductos,
-- al arrancar 046 con la copia vacía).
DROP PROCEDURE IF EXISTS sp_ProductosParaSQLite;
DELIMITER //
CREATE PROCEDURE sp_ProductosParaSQLite()
BEGIN
    SELECT Producto, Descripcion, CodigoAlterno FROM AVI015PRO ORDER BY Producto;
END //
DELIMITER ;
