-- Impuestos de cada renglón de una cotización (042 clsMantCotizaciones.
-- GrabarCotizacionDetalleDeImpuestosPorProducto los graba, ImpuestosCotizacion los lee).
CREATE TABLE IF NOT EXISTS CotizacionesDImpuestos (
    IdCotizacionE  INT NOT NULL,
    IdCotizacionD  INT NOT NULL,
    TipoDeImpuesto VARCHAR(10) NOT NULL,
    Impuesto       VARCHAR(10) NOT NULL,
    Tasa           DECIMAL(18,6) NOT NULL DEFAULT 0,
    ClaveImpuesto  VARCHAR(60) NULL,
    Porcentaje     INT NOT NULL DEFAULT 0,
    Base           DECIMAL(18,4) NOT NULL DEFAULT 0,
    BaseMN         DECIMAL(18,4) NOT NULL DEFAULT 0,
    Importe        DECIMAL(18,4) NOT NULL DEFAULT 0,
    ImporteMN      DECIMAL(18,4) NOT NULL DEFAULT 0
);
