-- Códigos del nivel 2 del catálogo general (GCPLN2.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN2;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN2()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN2 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
