-- Cambia la descripción de un código del nivel 3; 023 ucCapturaNivel manda primero su estructura (042 clsMantNivelesCDP.RegrabarNivel3).
DROP PROCEDURE IF EXISTS sp_RegrabarNivel3;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNivel3(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI015CNFN3 SET Descripcion = pDescripcion WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
