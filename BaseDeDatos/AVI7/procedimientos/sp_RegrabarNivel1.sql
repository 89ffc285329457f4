-- Cambia la descripción de un código del nivel 1; 023 ucCapturaNivel manda primero su estructura (042 clsMantNivelesCDP.RegrabarNivel1).
DROP PROCEDURE IF EXISTS sp_RegrabarNivel1;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNivel1(IN pIdEstructura INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI015CNFN1 SET Descripcion = pDescripcion WHERE IdEstructura = pIdEstructura AND Codigo = pCodigo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
