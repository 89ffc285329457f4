-- Registra un producto que integra un kit con su cantidad (042 clsMantKits.RegistraSubProductoKit;
-- 031 frmGrabaSubProductoEnSP); uno ya registrado en el kit toma la cantidad nueva.
DROP PROCEDURE IF EXISTS sp_RegistraSubProductoKit;
DELIMITER //
CREATE PROCEDURE sp_RegistraSubProductoKit(IN pIdCompraE INT, IN pIdCompraD INT, IN pProducto VARCHAR(30), IN pCantidad DECIMAL(18,6))
BEGIN
    UPDATE AVI014COMDSP SET Cantidad = pCantidad
     WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD AND Producto = pProducto;
    IF ROW_COUNT() = 0 THEN
        INSERT INTO AVI014COMDSP (IdCompraE, IdCompraD, Producto, Cantidad)
        VALUES (pIdCompraE, pIdCompraD, pProducto, pCantidad);
    END IF;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
