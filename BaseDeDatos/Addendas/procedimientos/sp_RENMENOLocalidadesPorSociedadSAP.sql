-- Localidades con plantas de una sociedad SAP (042 clsAddendaRenmeno.DSLocalidadesPorSS, "LXSS").
DROP PROCEDURE IF EXISTS sp_RENMENOLocalidadesPorSociedadSAP;
DELIMITER //
CREATE PROCEDURE sp_RENMENOLocalidadesPorSociedadSAP(IN pSociedadSAP VARCHAR(10))
BEGIN
    SELECT DISTINCT Localidad FROM RENMENOPlantas WHERE SociedadSAP = pSociedadSAP ORDER BY Localidad;
END //
DELIMITER ;
