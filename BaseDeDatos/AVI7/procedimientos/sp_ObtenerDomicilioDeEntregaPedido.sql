-- El domicilio de entrega de un pedido (042 clsMantPedidos.ObtenerDomicilioDeEntregaPedido; 034
-- frmOrdenDeCompra, tabla DDE del subreporte siDomicilioEntrega).
DROP PROCEDURE IF EXISTS sp_ObtenerDomicilioDeEntregaPedido;
DELIMITER //
CREATE PROCEDURE sp_ObtenerDomicilioDeEntregaPedido(IN pIdPedidoE INT)
BEGIN
    SELECT IdPedidoE, Domicilio AS DomicilioEntrega, EntreCalles AS EntreCallesEntrega,
           Colonia AS ColoniaEntrega, Municipio AS MunicipioEntrega, Estado AS EstadoEntrega,
           Referencia AS ReferenciaEntrega, Telefono AS TelefonoEntrega, Celular AS CelularEntrega,
           Recibe AS RecibeEntrega, Observaciones AS ObservacionesEntrega
      FROM DomiciliosDeEntregaPED
     WHERE IdPedidoE = pIdPedidoE;
END //
DELIMITER ;
