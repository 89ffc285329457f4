-- Precios de cada producto en cada lista de precios (004 ucProductos lista AVI015PLP; el reporte de listas de
-- precios, 121 con sp_ReporteListasDePrecios). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI015PLP (
    Producto VARCHAR(30) NOT NULL,
    Lista    INT NOT NULL,
    Precio   DECIMAL(18,4) NOT NULL,
    PRIMARY KEY (Producto, Lista)
);
