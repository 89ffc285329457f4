-- Marcas por nombre (MAR.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_MarcasPorNombre;
DELIMITER //
CREATE PROCEDURE sp_MarcasPorNombre()
BEGIN
    SELECT Marca, Descripcion, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion FROM AVI013MAR ORDER BY Descripcion;
END //
DELIMITER ;
