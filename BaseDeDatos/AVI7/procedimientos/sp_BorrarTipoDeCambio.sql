-- Borra el tipo de cambio de una moneda en una fecha; Resultado = 'OK' (042 clsMantHistoricoMonedas.BorrarTipoDeCambio).
DROP PROCEDURE IF EXISTS sp_BorrarTipoDeCambio;
DELIMITER //
CREATE PROCEDURE sp_BorrarTipoDeCambio(IN pMoneda VARCHAR(3), IN pFecha DATETIME, IN pHora DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM HistoricoMonedas WHERE Moneda = pMoneda AND Fecha = DATE(pFecha);
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
