-- Familias por nombre (FAM.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_FamiliasPorNombre;
DELIMITER //
CREATE PROCEDURE sp_FamiliasPorNombre()
BEGIN
    SELECT Departamento, Familia, Descripcion, Observaciones, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion FROM AVI008FAM ORDER BY Descripcion;
END //
DELIMITER ;
