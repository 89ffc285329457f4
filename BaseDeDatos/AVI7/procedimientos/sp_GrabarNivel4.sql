-- Agrega un código al nivel 4 de una estructura; Resultado = 'OK', o 'DUP' si ya existe (042 clsMantNivelesCDP.GrabarNivel4, 023 ucCapturaNivel).
DROP PROCEDURE IF EXISTS sp_GrabarNivel4;
DELIMITER //
CREATE PROCEDURE sp_GrabarNivel4(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI015CNFN4 WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo) THEN
        SELECT 'DUP' AS Resultado;
    ELSE
        INSERT INTO AVI015CNFN4 (IdEstructura, Codigo, Descripcion) VALUES (pIdEstructura, pCodigo, pDescripcion);
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
