-- Marca como subdividida la partida comprada (042 clsMantCompras.MarcarSubdivisionProcesada, 104).
DROP PROCEDURE IF EXISTS sp_MarcarSubdivisionProcesada;
DELIMITER //
CREATE PROCEDURE sp_MarcarSubdivisionProcesada(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    UPDATE AVI014COMD SET Procesado = 1 WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    SELECT IF(ROW_COUNT() = 1, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
