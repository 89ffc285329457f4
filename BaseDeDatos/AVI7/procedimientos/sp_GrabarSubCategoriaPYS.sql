-- Agrega una subcategoría a una categoría; Resultado = 'OK' o 'NOK' (042 clsMantProductosYServicios.GrabarSubCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_GrabarSubCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_GrabarSubCategoriaPYS(IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10), IN pDescripcion VARCHAR(100), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO SubCategoriasPYS (Categoria, SubCategoria, Descripcion, Usuario, FechaActualizacion) VALUES (pCategoria, pSubCategoria, pDescripcion, pUsuario, NOW());
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
