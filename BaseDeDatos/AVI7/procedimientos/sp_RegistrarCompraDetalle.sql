-- Abre la partida de un producto en una compra; sus datos los escribe luego
-- sp_ActualizarRegistroCompraDetalle. Responde Resultado = 'OK' y su IdCompraD, también como Llave
-- (042 clsMantCompras.RegistrarCompraDetalle; 031 ucArmaKits; 057 ucIngresarCompra lee Llave).
DROP PROCEDURE IF EXISTS sp_RegistrarCompraDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegistrarCompraDetalle(IN pIdCompraE INT, IN pProducto VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdCompraD;
    INSERT INTO AVI014COMD (IdCompraE, Producto) VALUES (pIdCompraE, pProducto);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdCompraD, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
