-- Ventas, renglones (042 clsMantOpCaja: IdVentaE, Producto, Descripcion, Cantidad, Costo; el precio y el
-- importe que suman los reportes de ventas). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS VentasD (
    IdVentaD    INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdVentaE    INT NOT NULL,
    Producto    VARCHAR(30) NOT NULL,
    Descripcion VARCHAR(250) NOT NULL,
    Cantidad    DECIMAL(18,4) NOT NULL,
    Precio      DECIMAL(18,4) NOT NULL,
    Importe     DECIMAL(18,4) NOT NULL,
    Costo       DECIMAL(18,4) NULL
);
