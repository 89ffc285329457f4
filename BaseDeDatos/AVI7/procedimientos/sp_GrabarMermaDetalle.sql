-- Agrega un renglón a la merma: las piezas de un renglón de compra; responde Resultado = 'OK' con su IdMermaD,
-- o 'NOK' (042 clsMantMermas.GrabarDatosMermaD; 058 ucMerma).
DROP PROCEDURE IF EXISTS sp_GrabarMermaDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarMermaDetalle(IN pIdMermaE INT, IN pIdCompraE INT, IN pIdCompraD INT,
                                       IN pProducto VARCHAR(30), IN pPiezasMerma DECIMAL(18,4), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdMermaD;
    INSERT INTO AVI018MMAD (IdMermaE, IdCompraE, IdCompraD, Producto, PiezasMerma, Usuario, `Fecha de actualizacion`)
    VALUES (pIdMermaE, pIdCompraE, pIdCompraD, pProducto, pPiezasMerma, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdMermaD;
END //
DELIMITER ;
