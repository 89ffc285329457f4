-- Claves de exportación del SAT (ExportacionSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerExportacionSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerExportacionSAT()
BEGIN
    SELECT Exportacion, Descripcion FROM SAT.SATExportacion ORDER BY Exportacion;
END //
DELIMITER ;
