-- Borra un producto del catálogo: su partida de compra con sus impuestos y series, salvo que ya
-- tenga ventas, cotizaciones o movimientos (inventario, mermas, devoluciones); responde
-- Resultado = 'OK' o 'NOK' (042 clsMantCompras.BorrarRegistro; 004 ucProducto, Aceptar del producto
-- abierto con Consultar en Productos > Catálogo).
DROP PROCEDURE IF EXISTS sp_BorrarProducto;
DELIMITER //
CREATE PROCEDURE sp_BorrarProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    IF EXISTS (SELECT 1 FROM VentasD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD)
       OR EXISTS (SELECT 1 FROM CotizacionesD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD)
       OR EXISTS (SELECT 1 FROM AVI016INVM WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD)
       OR EXISTS (SELECT 1 FROM AVI018MMAD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD)
       OR EXISTS (SELECT 1 FROM AVI014DEVD WHERE IdCompraEO = pIdCompraE AND IdCompraDO = pIdCompraD) THEN
        SELECT 'NOK' AS Resultado;
    ELSE
        START TRANSACTION;
        DELETE FROM AVI014COMDIMP WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
        DELETE FROM AVI014COMDI WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
        DELETE FROM AVI014COMDSeries WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
        DELETE FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
        COMMIT;
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
