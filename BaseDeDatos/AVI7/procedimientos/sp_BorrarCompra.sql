-- Borra una compra con sus partidas, sus impuestos, precios y series, y su cuenta por pagar con su
-- calendario (sus piezas salen de la existencia); responde Resultado = 'OK', o 'NOK' y MsgError
-- (042 clsMantCompras.BorrarCompra; 057 ucCompraIndividual, Eliminar de ucCompras).
DROP PROCEDURE IF EXISTS sp_BorrarCompra;
DELIMITER //
CREATE PROCEDURE sp_BorrarCompra(IN pIdCompra INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado, 'Error al borrar' AS MsgError; END;
    IF NOT EXISTS (SELECT 1 FROM AVI014COM WHERE IdCompraE = pIdCompra) THEN
        SELECT 'NOK' AS Resultado, 'No existe la compra' AS MsgError;
    ELSE
        START TRANSACTION;
        DELETE FROM AVI014COMDIMP WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI014COMDI WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI014COMDSeries WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI014COMD WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI016CPG WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI016CXP WHERE IdCompraE = pIdCompra;
        DELETE FROM AVI014COM WHERE IdCompraE = pIdCompra;
        COMMIT;
        SELECT 'OK' AS Resultado, '' AS MsgError;
    END IF;
END //
DELIMITER ;
