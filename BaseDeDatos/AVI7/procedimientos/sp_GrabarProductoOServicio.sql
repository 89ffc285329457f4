-- Agrega un producto o servicio; Resultado = 'OK' o 'NOK' (042 clsMantProductosYServicios.GrabarProductosYServicios).
DROP PROCEDURE IF EXISTS sp_GrabarProductoOServicio;
DELIMITER //
CREATE PROCEDURE sp_GrabarProductoOServicio(IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(150), IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO ProductosYServicios (Codigo, Descripcion, Categoria, SubCategoria, Usuario, FechaActualizacion)
    VALUES (pCodigo, pDescripcion, pCategoria, pSubCategoria, pUsuario, NOW());
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
