-- Descuento de una addenda Renmeno (042 clsAddendaRenmeno.DSRegistrarAddenda03).
CREATE TABLE IF NOT EXISTS RENMENOAddendasDescuentos (
    Factura     INT            NOT NULL,
    Serie       VARCHAR(25)    NOT NULL,
    Tipo        VARCHAR(30)    NOT NULL,
    Descripcion VARCHAR(100)   NOT NULL,
    Importe     DECIMAL(18, 2) NOT NULL,
    PRIMARY KEY (Serie, Factura)
);
