-- Elimina el domicilio de entrega de un pedido; Resultado = 'OK' (042
-- clsMantPedidos.BorrarDomicilioDeEntregaPED; 034 frmDomicilioEntrega).
DROP PROCEDURE IF EXISTS spBorrarDomicilioDeEntregaPED;
DELIMITER //
CREATE PROCEDURE spBorrarDomicilioDeEntregaPED(IN pIdPedidoE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM DomiciliosDeEntregaPED WHERE IdPedidoE = pIdPedidoE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
