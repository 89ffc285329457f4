-- Precios de cada producto en cada lista de precios (004 ucProductos lista AVI015PLP; el reporte de listas de
-- precios, 121 con sp_ReporteListasDePrecios). El descuento y su vigencia los pone una oferta (053 sp_RegrabarOfertaEnLDP). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI015PLP (
    Producto VARCHAR(30) NOT NULL,
    Lista    INT NOT NULL,
    Precio   DECIMAL(18,4) NOT NULL,
    Descuento     DECIMAL(18,6) NOT NULL DEFAULT 0,
    VigenciaDesde DATETIME NULL,
    VigenciaHasta DATETIME NULL,
    PRIMARY KEY (Producto, Lista)
);
