-- Códigos del nivel 4 del catálogo general (GCPLN4.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN4;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN4()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN4 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
