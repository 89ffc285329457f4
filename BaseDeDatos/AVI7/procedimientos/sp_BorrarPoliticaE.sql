-- Borra una política de devolución con sus renglones (042 clsMantPoliticas.BorrarPoliticaE ← 002 ucPolitica
-- btnBorrarClick, que lee Resultado y, si no es 'OK', MsgError). La política que tiene asignada una caja
-- (AVI022CAJ.IdPoliticaE) se queda.
DROP PROCEDURE IF EXISTS sp_BorrarPoliticaE;
DELIMITER //
CREATE PROCEDURE sp_BorrarPoliticaE(IN pIdPoliticaE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION
    BEGIN
        ROLLBACK;
        SELECT 'NOK' AS Resultado, 'No se pudo borrar la politica' AS MsgError;
    END;
    IF EXISTS (SELECT 1 FROM AVI022CAJ WHERE IdPoliticaE = pIdPoliticaE) THEN
        SELECT 'NOK' AS Resultado, 'La politica esta asignada a una caja' AS MsgError;
    ELSE
        START TRANSACTION;
        DELETE FROM AVI026DDD WHERE IdPoliticaE = pIdPoliticaE;
        DELETE FROM AVI026PDD WHERE IdPoliticaE = pIdPoliticaE;
        COMMIT;
        SELECT 'OK' AS Resultado, '' AS MsgError;
    END IF;
END //
DELIMITER ;
