-- Cambia la descripción de una categoría; Resultado = 'OK' si existía (042 clsMantProductosYServicios.RegrabarCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_RegrabarCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCategoriaPYS(IN pCategoria VARCHAR(10), IN pDescripcion VARCHAR(100), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE CategoriasPYS SET Descripcion = pDescripcion, Usuario = pUsuario, FechaActualizacion = NOW() WHERE Categoria = pCategoria;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
