-- Periodicidad del SAT (PeriodicidadSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerPeriodicidadSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerPeriodicidadSAT()
BEGIN
    SELECT Periodicidad, Descripcion FROM SAT.SATPeriodicidad ORDER BY Periodicidad;
END //
DELIMITER ;
