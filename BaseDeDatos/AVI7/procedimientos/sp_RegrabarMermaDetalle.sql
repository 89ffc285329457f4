-- Cambia un renglón de una merma; responde Resultado = 'OK' o 'NOK' (042 clsMantMermas.RegrabarDatosMermaD;
-- 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_RegrabarMermaDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegrabarMermaDetalle(IN pIdMermaE INT, IN pIdMermaD INT, IN pIdCompraE INT, IN pIdCompraD INT,
                                         IN pProducto VARCHAR(30), IN pPiezasMerma DECIMAL(18,4), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI018MMAD SET IdCompraE = pIdCompraE, IdCompraD = pIdCompraD, Producto = pProducto,
           PiezasMerma = pPiezasMerma, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
     WHERE IdMermaE = pIdMermaE AND IdMermaD = pIdMermaD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
