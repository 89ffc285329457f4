-- Borra un código de nivel de una estructura de la tabla de nivel que se nombra; Resultado = 'OK' (042 clsMantNivelesCDP.BorrarNivel).
DROP PROCEDURE IF EXISTS sp_BorrarCodigoDeNivelSegunTabla;
DELIMITER //
CREATE PROCEDURE sp_BorrarCodigoDeNivelSegunTabla(IN pTabla VARCHAR(30), IN pEstructura INT, IN pCodigo VARCHAR(20))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF pTabla REGEXP '^AVI015CNFN[1-6]$' THEN
        SET @sqlNivel = CONCAT('DELETE FROM ', pTabla, ' WHERE IdEstructura = ? AND Codigo = ?');
        SET @e = pEstructura, @c = pCodigo;
        PREPARE borrado FROM @sqlNivel;
        EXECUTE borrado USING @e, @c;
        DEALLOCATE PREPARE borrado;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
