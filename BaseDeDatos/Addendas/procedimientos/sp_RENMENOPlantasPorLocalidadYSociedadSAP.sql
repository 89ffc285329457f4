-- Plantas de una localidad y sociedad SAP (042 clsAddendaRenmeno.DSDireccionPlantasRenmenoPorLocalidadYSS, "PXLYSS").
DROP PROCEDURE IF EXISTS sp_RENMENOPlantasPorLocalidadYSociedadSAP;
DELIMITER //
CREATE PROCEDURE sp_RENMENOPlantasPorLocalidadYSociedadSAP(IN pLocalidad VARCHAR(100), IN pSociedadSAP VARCHAR(10))
BEGIN
    SELECT Secuencia, NombrePlanta AS `Nombre planta`, Direccion, EnlaceCXP, Correo, EnlaceCXP2, Correo2
      FROM RENMENOPlantas WHERE Localidad = pLocalidad AND SociedadSAP = pSociedadSAP ORDER BY NombrePlanta;
END //
DELIMITER ;
