-- Tallas por nombre (TAL.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_TallasPorNombre;
DELIMITER //
CREATE PROCEDURE sp_TallasPorNombre()
BEGIN
    SELECT Talla, Descripcion, `Medida abreviada` AS MedidaAbreviada, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion FROM AVI046TAL ORDER BY Descripcion;
END //
DELIMITER ;
