-- Configuraciones del catálogo general (ConfCPL.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_HistorialDeConfiguracionesGDC;
DELIMITER //
CREATE PROCEDURE sp_HistorialDeConfiguracionesGDC()
BEGIN
    SELECT Id, Descripcion, Uso, Usuario, FechaDeActualizacion FROM AVI015CNF ORDER BY Id;
END //
DELIMITER ;
