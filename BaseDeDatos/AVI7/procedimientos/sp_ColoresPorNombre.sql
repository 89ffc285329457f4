-- Colores por nombre (COL.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ColoresPorNombre;
DELIMITER //
CREATE PROCEDURE sp_ColoresPorNombre()
BEGIN
    SELECT Color, Descripcion, `Color abreviado` AS ColorAbreviado, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion FROM AVI039COL ORDER BY Descripcion;
END //
DELIMITER ;
