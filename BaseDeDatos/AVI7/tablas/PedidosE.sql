-- Pedidos a proveedor, encabezado (042 clsMantPedidos: sp_RegistrarPedidoEncabezado lo abre; 034
-- imprime la orden de compra de un pedido y un proveedor). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS PedidosE (
    IdPedidoE     INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen       INT NOT NULL,
    Proveedor     INT NOT NULL,
    Cliente       INT NULL,
    FechaPedido   DATETIME NOT NULL,
    Moneda        VARCHAR(3) NULL,
    TipoCambio    DECIMAL(18,6) NOT NULL DEFAULT 1,
    Vendedor      INT NULL,
    Usuario       VARCHAR(30) NULL,
    Observaciones VARCHAR(500) NULL,
    Estatus       CHAR(1) NOT NULL DEFAULT 'S'
);
