-- Borra una oferta con sus productos; responde Resultado (042 clsALVIVIO.clsMantOfertas.BorrarDatosOferta; 053).
DROP PROCEDURE IF EXISTS sp_BorrarDatosOFerta;
DELIMITER //
CREATE PROCEDURE sp_BorrarDatosOFerta(IN pIdOfertaE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM OfertasD WHERE IdOfertaE = pIdOfertaE;
    DELETE FROM OfertasE WHERE IdOfertaE = pIdOfertaE;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
