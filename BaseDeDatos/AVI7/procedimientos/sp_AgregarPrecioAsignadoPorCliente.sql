-- Asigna a un cliente la lista de precios de un producto (042 clsMantPreciosPC.AgregarPrecioAsignadoPorCliente).
DROP PROCEDURE IF EXISTS sp_AgregarPrecioAsignadoPorCliente;
DELIMITER //
CREATE PROCEDURE sp_AgregarPrecioAsignadoPorCliente(IN pCliente INT, IN pProducto VARCHAR(30), IN pCodigoAlterno VARCHAR(30),
                                                    IN pLista INT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO AVI023CLIP (Cliente, Producto, `Codigo alterno`, Lista, Usuario, `Fecha de actualizacion`)
    VALUES (pCliente, pProducto, pCodigoAlterno, pLista, pUsuario, NOW());
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
