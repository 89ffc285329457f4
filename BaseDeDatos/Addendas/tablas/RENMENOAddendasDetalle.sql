-- Artículos de una addenda Renmeno (042 clsAddendaRenmeno.DSRegistrarAddenda02).
CREATE TABLE IF NOT EXISTS RENMENOAddendasDetalle (
    Factura         INT            NOT NULL,
    Serie           VARCHAR(25)    NOT NULL,
    NoLineaArticulo INT            NOT NULL,
    CodigoArticulo  VARCHAR(50)    NOT NULL,
    Descripcion     VARCHAR(250)   NOT NULL,
    Unidad          VARCHAR(30)    NOT NULL,
    Cantidad        DECIMAL(18, 4) NOT NULL,
    PrecioSinIVA    DECIMAL(18, 2) NOT NULL,
    PrecioConIVA    DECIMAL(18, 2) NOT NULL,
    ImporteSinIVA   DECIMAL(18, 2) NOT NULL,
    ImporteConIVA   DECIMAL(18, 2) NOT NULL,
    PRIMARY KEY (Serie, Factura, NoLineaArticulo)
);
