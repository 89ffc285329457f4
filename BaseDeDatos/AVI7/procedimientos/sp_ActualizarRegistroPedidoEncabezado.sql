-- Graba el encabezado de un pedido al aceptarlo; responde Resultado
-- (042 clsMantPedidos.ActualizarRegistroPedidoEncabezado, 089 ucPedido).
DROP PROCEDURE IF EXISTS sp_ActualizarRegistroPedidoEncabezado;
DELIMITER //
CREATE PROCEDURE sp_ActualizarRegistroPedidoEncabezado(IN pIdPedidoE INT, IN pProveedor INT, IN pCliente INT,
    IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pVendedor INT, IN pUsuario VARCHAR(30),
    IN pObservaciones VARCHAR(500), IN pEstatus CHAR(1))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE PedidosE
       SET Proveedor = pProveedor, Cliente = NULLIF(pCliente, 0), Moneda = pMoneda, TipoCambio = IFNULL(pTipoCambio, 1),
           Vendedor = NULLIF(pVendedor, 0), Usuario = pUsuario, Observaciones = pObservaciones, Estatus = pEstatus
     WHERE IdPedidoE = pIdPedidoE;
    SELECT IF((SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = pIdPedidoE) > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
