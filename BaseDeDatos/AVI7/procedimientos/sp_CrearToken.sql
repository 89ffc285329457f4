-- Crea un token; responde Resultado = 'OK' y su número en Token, o 'NOK' y MsgError (042 clsMantToken.RegistrarToken).
DROP PROCEDURE IF EXISTS sp_CrearToken;
DELIMITER //
CREATE PROCEDURE sp_CrearToken(IN pCuenta INT, IN pFecha DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Token, 'No se pudo registrar el token' AS MsgError;
    INSERT INTO Tokens (Cuenta, Fecha) VALUES (pCuenta, pFecha);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Token, '' AS MsgError;
END //
DELIMITER ;
