-- Guarda un renglón de un membrete: con Renglon 0 va después del último; con otro número ocupa ese
-- lugar. Resultado = 'OK', o 'NOK' si el membrete no existe (042 clsMantMembretes).
DROP PROCEDURE IF EXISTS sp_ActualizarDatosMembrete;
DELIMITER //
CREATE PROCEDURE sp_ActualizarDatosMembrete(IN pMembrete INT, IN pRenglon INT, IN pDescripcion VARCHAR(100),
                                        IN pBold BIT, IN pDoubleSize BIT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI020MEM WHERE Membrete = pMembrete) THEN
        IF pRenglon = 0 THEN
            SELECT COALESCE(MAX(Renglon), 0) + 1 INTO pRenglon FROM AVI020MEMD WHERE Membrete = pMembrete;
        END IF;
        REPLACE INTO AVI020MEMD (Membrete, Renglon, Descripcion, Negritas, DobleTamaño)
        VALUES (pMembrete, pRenglon, pDescripcion, pBold, pDoubleSize);
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
