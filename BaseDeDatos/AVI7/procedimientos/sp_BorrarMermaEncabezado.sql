-- Borra una merma con sus renglones (sus piezas vuelven a la existencia); responde Resultado = 'OK' o 'NOK'
-- (042 clsMantMermas.BorrarDatosMermaE; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_BorrarMermaEncabezado;
DELIMITER //
CREATE PROCEDURE sp_BorrarMermaEncabezado(IN pIdMermaE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    DELETE FROM AVI018MMAD WHERE IdMermaE = pIdMermaE;
    DELETE FROM AVI018MMA WHERE IdMermaE = pIdMermaE;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
