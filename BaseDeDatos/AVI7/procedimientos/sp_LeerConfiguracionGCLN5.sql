-- Códigos del nivel 5 del catálogo general (GCPLN5.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN5;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN5()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN5 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
