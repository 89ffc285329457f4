-- Agrega un código al nivel 3 de una estructura; Resultado = 'OK', o 'DUP' si ya existe (042 clsMantNivelesCDP.GrabarNivel3, 023 ucCapturaNivel).
DROP PROCEDURE IF EXISTS sp_GrabarNivel3;
DELIMITER //
CREATE PROCEDURE sp_GrabarNivel3(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI015CNFN3 WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo) THEN
        SELECT 'DUP' AS Resultado;
    ELSE
        INSERT INTO AVI015CNFN3 (IdEstructura, Codigo, Descripcion) VALUES (pIdEstructura, pCodigo, pDescripcion);
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
