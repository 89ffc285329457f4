-- Borra un membrete con sus renglones; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla
-- lo usa (042 clsMantMembretes).
DROP PROCEDURE IF EXISTS sp_BorrarMembrete;
DELIMITER //
CREATE PROCEDURE sp_BorrarMembrete(IN pMembrete INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    IF EXISTS (SELECT 1 FROM AVI020MEM WHERE Membrete = pMembrete) THEN
        START TRANSACTION;
        DELETE FROM AVI020MEMD WHERE Membrete = pMembrete;
        DELETE FROM AVI020MEM WHERE Membrete = pMembrete;
        COMMIT;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
