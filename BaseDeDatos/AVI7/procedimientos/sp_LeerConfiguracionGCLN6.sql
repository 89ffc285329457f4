-- Códigos del nivel 6 del catálogo general (GCPLN6.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN6;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN6()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN6 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
