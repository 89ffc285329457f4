-- Impuestos de una addenda Renmeno, retenidos (R) y trasladados (T) en una secuencia (042
-- clsAddendaRenmeno.DSRegistrarAddenda04).
CREATE TABLE IF NOT EXISTS RENMENOAddendasImpuestos (
    Factura   INT            NOT NULL,
    Secuencia INT            NOT NULL,
    Serie     VARCHAR(25)    NOT NULL,
    RetTra    CHAR(1)        NOT NULL,
    Tipo      VARCHAR(30)    NOT NULL,
    Tasa      DECIMAL(18, 6) NOT NULL,
    Importe   DECIMAL(18, 2) NOT NULL,
    PRIMARY KEY (Serie, Factura, Secuencia)
);
