-- Quita los impuestos de un renglón de la venta en curso antes de volverlo a grabar con otra lista de precios
-- (042 clsMantOpCaja.BorrarImpuestosVentaPorProducto; 056 ucCaja); responde Resultado.
DROP PROCEDURE IF EXISTS sp_BorrarImpuestosVentaPorProducto;
DELIMITER //
CREATE PROCEDURE sp_BorrarImpuestosVentaPorProducto(IN pIdVentaE INT, IN pIdVentaD INT)
BEGIN
    DELETE FROM VentasDImpuestos WHERE IdVentaE = pIdVentaE AND IdVentaD = pIdVentaD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
