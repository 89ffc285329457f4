-- Datos de una categoría de productos y servicios (042 clsMantProductosYServicios.ConsultaCategoriaPYS).
DROP PROCEDURE IF EXISTS sp_DatosCategoriaPYS;
DELIMITER //
CREATE PROCEDURE sp_DatosCategoriaPYS(IN pCategoria VARCHAR(10))
BEGIN
    SELECT Categoria, Descripcion, Usuario, FechaActualizacion FROM CategoriasPYS WHERE Categoria = pCategoria;
END //
DELIMITER ;
