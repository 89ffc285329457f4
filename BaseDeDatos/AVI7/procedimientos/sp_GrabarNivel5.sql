-- Agrega un código al nivel 5 de una estructura; Resultado = 'OK', o 'DUP' si ya existe (042 clsMantNivelesCDP.GrabarNivel5, 023 ucCapturaNivel).
DROP PROCEDURE IF EXISTS sp_GrabarNivel5;
DELIMITER //
CREATE PROCEDURE sp_GrabarNivel5(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI015CNFN5 WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo) THEN
        SELECT 'DUP' AS Resultado;
    ELSE
        INSERT INTO AVI015CNFN5 (IdEstructura, Codigo, Descripcion) VALUES (pIdEstructura, pCodigo, pDescripcion);
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
