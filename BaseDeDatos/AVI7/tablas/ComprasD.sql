-- Compras, renglones: cada producto comprado con su cantidad, costo e importe (057; los reportes de compras).
-- Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS ComprasD (
    IdCompraD   INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompraE   INT NOT NULL,
    Producto    VARCHAR(30) NOT NULL,
    Descripcion VARCHAR(250) NOT NULL,
    Cantidad    DECIMAL(18,4) NOT NULL,
    Costo       DECIMAL(18,4) NOT NULL,
    Importe     DECIMAL(18,4) NOT NULL
);
