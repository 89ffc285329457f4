-- Llena un renglón de pedido abierto con sp_RegistrarPedidoDetalle; responde Resultado
-- (042 clsMantPedidos.ActualizarRegistroPedidoDetalle, la forma de 16 argumentos que llama 089).
DROP PROCEDURE IF EXISTS sp_ActualizarRegistroPedidoDetalle;
DELIMITER //
CREATE PROCEDURE sp_ActualizarRegistroPedidoDetalle(IN pIdPedidoE INT, IN pIdPedidoD INT,
    IN pClaveProdServ VARCHAR(10), IN pProducto VARCHAR(30), IN pDescripcion VARCHAR(250),
    IN pCantidad DECIMAL(18,3), IN pClaveUnidad VARCHAR(5), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pPrecioUnitario DECIMAL(18,6), IN pPrecioUnitarioMN DECIMAL(18,6), IN pProductoSobrePedido BIT,
    IN pIdVentaE INT, IN pIdVentaD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE PedidosD
       SET ClaveProdServ = pClaveProdServ, Producto = pProducto, Descripcion = pDescripcion,
           Cantidad = pCantidad, ClaveUnidad = pClaveUnidad, Moneda = pMoneda, TipoCambio = pTipoCambio,
           PrecioUnitario = pPrecioUnitario, PrecioUnitarioMN = pPrecioUnitarioMN,
           ProductoSobrePedido = pProductoSobrePedido, IdVentaE = pIdVentaE, IdVentaD = pIdVentaD
     WHERE IdPedidoE = pIdPedidoE AND IdPedidoD = pIdPedidoD;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
