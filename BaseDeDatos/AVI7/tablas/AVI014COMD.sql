-- Compras, renglones de AVI014COM: cada producto comprado con su cantidad, costo e importe (057; los reportes
-- de compras, 124 y 088). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI014COMD (
    IdCompraD   INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompraE   INT NOT NULL,
    Producto    VARCHAR(30) NOT NULL,
    Descripcion VARCHAR(250) NOT NULL,
    Cantidad    DECIMAL(18,4) NOT NULL,
    Costo       DECIMAL(18,4) NOT NULL,
    Importe     DECIMAL(18,4) NOT NULL
);
