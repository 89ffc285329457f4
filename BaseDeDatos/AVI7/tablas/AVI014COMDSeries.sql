-- Números de serie de un renglón de compra (042 clsMantProductos.DSDatosProductoVenta los lee con
-- sp_ObtenerNumerosDeSeriePorProducto).
CREATE TABLE IF NOT EXISTS AVI014COMDSeries (
    IdCompraE    INT NOT NULL,
    IdCompraD    INT NOT NULL,
    NumeroDeSerie VARCHAR(60) NOT NULL,
    -- Vendido en una venta registrada en la caja (sp_ActualizaEstadoNDSxIdVenta).
    Vendido      BOOLEAN NOT NULL DEFAULT 0
);
