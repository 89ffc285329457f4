-- Borra una nota de crédito de un proveedor aún no aplicada; Resultado = 'OK' o 'NOK'
-- (042 clsMantNDCProveedor.BorrarNDCProveedor).
DROP PROCEDURE IF EXISTS sp_BorrarNDCProveedor;
DELIMITER //
CREATE PROCEDURE sp_BorrarNDCProveedor(IN pProveedor INT, IN pIdNDCE INT)
BEGIN
    IF EXISTS (SELECT 1 FROM AVI032NDP WHERE IdNDCE = pIdNDCE AND Proveedor = pProveedor AND IdCompraE IS NULL) THEN
        DELETE FROM AVI032NDP WHERE IdNDCE = pIdNDCE;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
