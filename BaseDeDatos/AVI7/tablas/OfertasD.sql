-- Productos de cada oferta (053 sp_ActualizaParametrosDeOfertaEnProductos, sp_DatosOfertaProductos).
CREATE TABLE IF NOT EXISTS OfertasD (
    IdOfertaE INT NOT NULL,
    Producto  VARCHAR(30) NOT NULL,
    PRIMARY KEY (IdOfertaE, Producto)
);
