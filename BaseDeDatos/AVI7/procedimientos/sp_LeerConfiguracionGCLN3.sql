-- Códigos del nivel 3 del catálogo general (GCPLN3.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_LeerConfiguracionGCLN3;
DELIMITER //
CREATE PROCEDURE sp_LeerConfiguracionGCLN3()
BEGIN
    SELECT IdEstructura, Codigo, Descripcion FROM AVI015CNFN3 ORDER BY IdEstructura, Codigo;
END //
DELIMITER ;
