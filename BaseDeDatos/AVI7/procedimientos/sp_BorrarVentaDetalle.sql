-- Quita un renglón de la venta en curso con sus impuestos y subproductos (042 clsMantOpCaja.BorrarVentaDetalle;
-- 056 ucCaja al borrar un producto de la cuenta o al modificarlo, que lo vuelve a capturar); responde Resultado.
DROP PROCEDURE IF EXISTS sp_BorrarVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_BorrarVentaDetalle(IN pIdVentaE INT, IN pIdVentaD INT)
BEGIN
    DELETE FROM VentasDImpuestos WHERE IdVentaE = pIdVentaE AND IdVentaD = pIdVentaD;
    DELETE FROM VentasDSP WHERE IdVentaE = pIdVentaE AND IdVentaD = pIdVentaD;
    DELETE FROM VentasD WHERE IdVentaE = pIdVentaE AND IdVentaD = pIdVentaD;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
