-- Un régimen fiscal por su clave (042 clsMantSAT.ObtenerRegimenFiscal, en la base SAT).
DROP PROCEDURE IF EXISTS sp_ObtenerRegimenFiscal;
DELIMITER //
CREATE PROCEDURE sp_ObtenerRegimenFiscal(IN pRegimenFiscal INT)
BEGIN
    SELECT RegimenFiscal, Descripcion
      FROM SATRegimenFiscal
     WHERE RegimenFiscal = pRegimenFiscal;
END //
DELIMITER ;
