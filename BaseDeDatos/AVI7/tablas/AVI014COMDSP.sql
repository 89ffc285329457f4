-- Los productos que integran un kit (031 ucArmaKits): la partida de compra del kit (IdCompraE,
-- IdCompraD) con cada producto y la cantidad que lleva (042 clsMantKits.RegistraSubProductoKit).
CREATE TABLE IF NOT EXISTS AVI014COMDSP (
    IdKitD    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompraE INT NOT NULL,
    IdCompraD INT NOT NULL,
    Producto  VARCHAR(30) NOT NULL,
    Cantidad  DECIMAL(18,6) NOT NULL DEFAULT 0
);
