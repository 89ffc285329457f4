-- Datos de una subcategoría (042 clsMantProductosYServicios.ConsultaSubCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_DatosSubCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_DatosSubCategoriaPYS(IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10))
BEGIN
    SELECT Categoria, SubCategoria, Descripcion, Usuario, FechaActualizacion FROM SubCategoriasPYS
     WHERE Categoria = pCategoria AND SubCategoria = pSubCategoria;
END //
DELIMITER ;
