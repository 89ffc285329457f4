-- La fotografía de una partida de compra (042 clsMantCompras.RegrabarFotografia; 004 frmGrabaEnSP).
DROP PROCEDURE IF EXISTS sp_RegrabarFotografia;
DELIMITER //
CREATE PROCEDURE sp_RegrabarFotografia(IN pIdCompraE INT, IN pIdCompraD INT, IN pFotografia LONGBLOB)
BEGIN
    UPDATE AVI014COMD SET Fotografia = pFotografia WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
