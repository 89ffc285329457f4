-- Un código de nivel de una estructura, en la tabla de nivel que se nombra (AVI015CNFN1 a 6) (042 clsMantNivelesCDP.DSInformacionNivel).
DROP PROCEDURE IF EXISTS sp_DatosNivelSegunTabla;
DELIMITER //
CREATE PROCEDURE sp_DatosNivelSegunTabla(IN pTabla VARCHAR(30), IN pEstructura INT, IN pCodigo VARCHAR(20))
BEGIN
    IF pTabla REGEXP '^AVI015CNFN[1-6]$' THEN
        SET @sqlNivel = CONCAT('SELECT IdEstructura, Codigo, Descripcion FROM ', pTabla, ' WHERE IdEstructura = ? AND Codigo = ?');
        SET @e = pEstructura, @c = pCodigo;
        PREPARE consulta FROM @sqlNivel;
        EXECUTE consulta USING @e, @c;
        DEALLOCATE PREPARE consulta;
    END IF;
END //
DELIMITER ;
