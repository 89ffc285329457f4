-- Avanza el consecutivo de notas de crédito del almacén, una vez timbrada una (042
-- clsMantAlmacenes.IncrementaConsecutivoNotasDeCredito; 059 clsNotaDeCredito40).
DROP PROCEDURE IF EXISTS sp_IncrementaConsecutivoDeNotasDeCredito;
DELIMITER //
CREATE PROCEDURE sp_IncrementaConsecutivoDeNotasDeCredito(IN pAlmacen INT)
BEGIN
    UPDATE AVI002ALM SET ConsecutivoDeNDC = ConsecutivoDeNDC + 1 WHERE Almacen = pAlmacen;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
