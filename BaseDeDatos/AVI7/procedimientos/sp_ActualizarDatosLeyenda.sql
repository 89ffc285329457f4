-- Guarda un renglón de una leyenda: con Renglon 0 va después del último; con otro número ocupa ese
-- lugar. Resultado = 'OK', o 'NOK' si la leyenda no existe (042 clsMantLeyendas).
DROP PROCEDURE IF EXISTS sp_ActualizarDatosLeyenda;
DELIMITER //
CREATE PROCEDURE sp_ActualizarDatosLeyenda(IN pLeyenda INT, IN pRenglon INT, IN pDescripcion VARCHAR(100),
                                        IN pBold BIT, IN pDoubleSize BIT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI021LEY WHERE Leyenda = pLeyenda) THEN
        IF pRenglon = 0 THEN
            SELECT COALESCE(MAX(Renglon), 0) + 1 INTO pRenglon FROM AVI021LEYD WHERE Leyenda = pLeyenda;
        END IF;
        REPLACE INTO AVI021LEYD (Leyenda, Renglon, Descripcion, Negritas, DobleTamaño)
        VALUES (pLeyenda, pRenglon, pDescripcion, pBold, pDoubleSize);
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
