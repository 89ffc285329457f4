-- Borra todas las partidas de una compra capturada con sus impuestos y series; el encabezado queda
-- (042 clsMantCompras.BorrarProductosDeCompra; 057 ucCompraIndividual, Borrar todo al modificar una
-- compra). Responde Resultado = 'OK'.
DROP PROCEDURE IF EXISTS sp_BorrarProductosDeCompra;
DELIMITER //
CREATE PROCEDURE sp_BorrarProductosDeCompra(IN pIdCompra INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    DELETE FROM AVI014COMDIMP WHERE IdCompraE = pIdCompra;
    DELETE FROM AVI014COMDI WHERE IdCompraE = pIdCompra;
    DELETE FROM AVI014COMDSeries WHERE IdCompraE = pIdCompra;
    DELETE FROM AVI014COMD WHERE IdCompraE = pIdCompra;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
