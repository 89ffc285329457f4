-- Agrega una categoría; Resultado = 'OK', o 'NOK' si la clave ya existe (042 clsMantProductosYServicios.GrabarCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_GrabarCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_GrabarCategoriaPYS(IN pCategoria VARCHAR(10), IN pDescripcion VARCHAR(100), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO CategoriasPYS (Categoria, Descripcion, Usuario, FechaActualizacion) VALUES (pCategoria, pDescripcion, pUsuario, NOW());
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
