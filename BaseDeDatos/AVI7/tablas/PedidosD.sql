-- Pedidos a proveedor, productos (042 clsMantPedidos: sp_RegistrarPedidoDetalle abre el renglón,
-- sp_ActualizarRegistroPedidoDetalle lo llena). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS PedidosD (
    IdPedidoE           INT NOT NULL,
    IdPedidoD           INT NOT NULL,
    ClaveProdServ       VARCHAR(10) NULL,
    Producto            VARCHAR(30) NOT NULL,
    Descripcion         VARCHAR(250) NULL,
    Cantidad            DECIMAL(18,3) NOT NULL DEFAULT 0,
    ClaveUnidad         VARCHAR(5) NULL,
    Moneda              VARCHAR(3) NULL,
    TipoCambio          DECIMAL(18,6) NOT NULL DEFAULT 1,
    PrecioUnitario      DECIMAL(18,6) NOT NULL DEFAULT 0,
    PrecioUnitarioMN    DECIMAL(18,6) NOT NULL DEFAULT 0,
    ProductoSobrePedido BIT NOT NULL DEFAULT 0,
    IdVentaE            INT NULL,
    IdVentaD            INT NULL,
    PRIMARY KEY (IdPedidoE, IdPedidoD)
);
