-- Cambia la descripción de una subcategoría; Resultado = 'OK' si existía (042 clsMantProductosYServicios.RegrabarSubCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_RegrabarSubCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_RegrabarSubCategoriaPYS(IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10), IN pDescripcion VARCHAR(100), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE SubCategoriasPYS SET Descripcion = pDescripcion, Usuario = pUsuario, FechaActualizacion = NOW()
     WHERE Categoria = pCategoria AND SubCategoria = pSubCategoria;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
