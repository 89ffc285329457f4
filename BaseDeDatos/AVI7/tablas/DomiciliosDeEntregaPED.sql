-- Domicilio de entrega de un pedido (034 frmDomicilioEntrega lo registra con
-- spRegrabarDomicilioDeEntregaPED; la orden de compra lo imprime, sp_ObtenerDomicilioDeEntregaPedido).
CREATE TABLE IF NOT EXISTS DomiciliosDeEntregaPED (
    IdPedidoE     INT NOT NULL PRIMARY KEY,
    Domicilio     VARCHAR(250) NOT NULL,
    EntreCalles   VARCHAR(250) NULL,
    Colonia       VARCHAR(250) NULL,
    Municipio     VARCHAR(250) NULL,
    Estado        VARCHAR(250) NULL,
    Referencia    VARCHAR(250) NULL,
    Recibe        VARCHAR(250) NULL,
    Telefono      VARCHAR(50) NULL,
    Celular       VARCHAR(50) NULL,
    Observaciones VARCHAR(500) NULL
);
