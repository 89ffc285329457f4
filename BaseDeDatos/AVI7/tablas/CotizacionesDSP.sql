-- Los subproductos elegidos para un renglón de cotización de un kit que los pide (056 ucCotizador con 020
-- clsCapturarSubProducto; 042 clsMantCotizaciones.GrabarSubProductosCotizacion los graba).
CREATE TABLE IF NOT EXISTS CotizacionesDSP (
    IdCotizacionE INT NOT NULL,
    IdCotizacionD INT NOT NULL,
    Producto      VARCHAR(30) NOT NULL,
    Descripcion   VARCHAR(250) NULL,
    Cantidad      DECIMAL(18,6) NOT NULL DEFAULT 0,
    Costo         DECIMAL(18,6) NOT NULL DEFAULT 0,
    CostoMN       DECIMAL(18,6) NOT NULL DEFAULT 0,
    KEY (IdCotizacionE, IdCotizacionD)
);
