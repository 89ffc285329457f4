-- Borra una partida de una compra capturada con sus impuestos y series (sus piezas salen de la
-- existencia); responde Resultado = 'OK' (042 clsMantCompras.BorrarProductoDeCompra; 057
-- ucCompraIndividual, Borrar de la partida al modificar una compra).
DROP PROCEDURE IF EXISTS sp_BorrarProductoDeCompra;
DELIMITER //
CREATE PROCEDURE sp_BorrarProductoDeCompra(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    DELETE FROM AVI014COMDIMP WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    DELETE FROM AVI014COMDI WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    DELETE FROM AVI014COMDSeries WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    DELETE FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
