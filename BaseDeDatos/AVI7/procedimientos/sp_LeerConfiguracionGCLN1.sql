-- Códigos del nivel 1 del catálogo general (GCPLN1.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN1;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN1()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN1 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
