-- Registra (o cambia) el domicilio de entrega de un pedido; Resultado = 'OK' (042
-- clsMantPedidos.RegrabarDomicilioDeEntregaPED; 034 frmDomicilioEntrega, desde la orden de compra).
DROP PROCEDURE IF EXISTS spRegrabarDomicilioDeEntregaPED;
DELIMITER //
CREATE PROCEDURE spRegrabarDomicilioDeEntregaPED(IN pIdPedidoE INT, IN pDomicilio VARCHAR(250), IN pEntreCalles VARCHAR(250),
    IN pColonia VARCHAR(250), IN pMunicipio VARCHAR(250), IN pEstado VARCHAR(250), IN pReferencia VARCHAR(250),
    IN pRecibe VARCHAR(250), IN pTelefono VARCHAR(50), IN pCelular VARCHAR(50), IN pObservaciones VARCHAR(500))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO DomiciliosDeEntregaPED (IdPedidoE, Domicilio, EntreCalles, Colonia, Municipio, Estado, Referencia, Recibe,
                                         Telefono, Celular, Observaciones)
    VALUES (pIdPedidoE, pDomicilio, pEntreCalles, pColonia, pMunicipio, pEstado, pReferencia, pRecibe, pTelefono, pCelular,
            pObservaciones);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
