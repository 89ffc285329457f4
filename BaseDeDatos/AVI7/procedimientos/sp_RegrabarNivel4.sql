-- Cambia la descripción de un código del nivel 4; 023 ucCapturaNivel manda primero su estructura (042 clsMantNivelesCDP.RegrabarNivel4).
DROP PROCEDURE IF EXISTS sp_RegrabarNivel4;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNivel4(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI015CNFN4 SET Descripcion = pDescripcion WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
