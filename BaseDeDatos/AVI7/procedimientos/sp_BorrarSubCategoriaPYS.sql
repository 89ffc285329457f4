-- Borra una subcategoría; Resultado = 'NOK' si no existe (042 clsMantProductosYServicios.BorrarSubCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_BorrarSubCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_BorrarSubCategoriaPYS(IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM SubCategoriasPYS WHERE Categoria = pCategoria AND SubCategoria = pSubCategoria;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
