-- Cambia la descripción de un código del nivel 2; 023 ucCapturaNivel manda primero su estructura (042 clsMantNivelesCDP.RegrabarNivel2).
DROP PROCEDURE IF EXISTS sp_RegrabarNivel2;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNivel2(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI015CNFN2 SET Descripcion = pDescripcion WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
