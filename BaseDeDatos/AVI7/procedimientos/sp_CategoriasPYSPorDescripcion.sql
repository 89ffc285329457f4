-- Categorías por descripción, para los combos de 039 (042 clsMantProductosYServicios.ConsultaCategoriasPYSPorDescripcion).
DROP PROCEDURE IF EXISTS sp_CategoriasPYSPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_CategoriasPYSPorDescripcion()
BEGIN
    SELECT Categoria, Descripcion FROM CategoriasPYS ORDER BY Descripcion;
END //
DELIMITER ;
