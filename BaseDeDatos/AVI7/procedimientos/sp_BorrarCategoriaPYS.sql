-- Borra una categoría; Resultado = 'NOK' si no existe o tiene subcategorías (042 clsMantProductosYServicios.BorrarCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_BorrarCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_BorrarCategoriaPYS(IN pCategoria VARCHAR(10))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM CategoriasPYS WHERE Categoria = pCategoria;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
