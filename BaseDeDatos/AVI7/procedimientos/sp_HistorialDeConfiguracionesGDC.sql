-- Configuraciones del catálogo general (ConfCPL.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos),
-- y la lista de estructuras del generador de códigos con sus niveles (083 ucEstructuras, por 042 clsMantConfGDC).
DROP PROCEDURE IF EXISTS sp_HistorialDeConfiguracionesGDC;
DELIMITER //
CREATE PROCEDURE sp_HistorialDeConfiguracionesGDC()
BEGIN
    SELECT * FROM AVI015CNF ORDER BY Id;
END //
DELIMITER ;
