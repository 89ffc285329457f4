-- Utiliza, una sola vez, el token más antiguo sin usar creado para esa Cuenta o para cualquiera (0);
-- responde Resultado = 'OK' y el Token, o 'NOK' y MsgError (042 clsMantToken.UtilizarToken, 047 frmUsarTKN).
DROP PROCEDURE IF EXISTS sp_UtilizarToken;
DELIMITER //
CREATE PROCEDURE sp_UtilizarToken(IN pCuenta INT, IN pFecha DATETIME)
BEGIN
    DECLARE vToken INT DEFAULT NULL;
    SELECT MIN(Token) INTO vToken FROM Tokens
     WHERE `Fecha de uso` IS NULL AND Cuenta IN (0, pCuenta);
    IF vToken IS NULL THEN
        SELECT 'NOK' AS Resultado, 0 AS Token, 'No hay token disponible' AS MsgError;
    ELSE
        UPDATE Tokens SET `Cuenta de uso` = pCuenta, `Fecha de uso` = pFecha
         WHERE Token = vToken;
        SELECT 'OK' AS Resultado, vToken AS Token, '' AS MsgError;
    END IF;
END //
DELIMITER ;
