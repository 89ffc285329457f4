-- Subcategorías de una categoría, para los combos de 039 (042 clsMantProductosYServicios.ConsultaSubCategoriasPYSPorCategoria).
DROP PROCEDURE IF EXISTS sp_SubCategoriasPYSPorCategoria;
DELIMITER //
CREATE PROCEDURE sp_SubCategoriasPYSPorCategoria(IN pCategoria VARCHAR(10))
BEGIN
    SELECT SubCategoria, Descripcion FROM SubCategoriasPYS WHERE Categoria = pCategoria ORDER BY Descripcion;
END //
DELIMITER ;
