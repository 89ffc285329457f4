-- Addenda Renmeno registrada de una factura (042 clsAddendaRenmeno.DSRegistrarAddenda, desde 082 ucMiveRa).
CREATE TABLE IF NOT EXISTS RENMENOAddendas (
    Factura         INT            NOT NULL,
    Serie           VARCHAR(25)    NOT NULL,
    Version         VARCHAR(10)    NOT NULL,
    TipoDocumento   VARCHAR(30)    NOT NULL,
    Fecha           DATE           NOT NULL,
    OrdenCompra     VARCHAR(50)    NOT NULL,
    Referencia1     VARCHAR(50)    NOT NULL,
    Referencia2     VARCHAR(50)    NOT NULL,
    TipoMoneda      VARCHAR(5)     NOT NULL,
    TipoCambio      DECIMAL(18, 4) NOT NULL,
    ImporteConLetra VARCHAR(250)   NOT NULL,
    Codigo          VARCHAR(30)    NOT NULL,
    PlantaEntrega   VARCHAR(10)    NOT NULL,
    Calle           VARCHAR(100)   NOT NULL,
    NoExterior      VARCHAR(20)    NOT NULL,
    NoInterior      VARCHAR(20)    NOT NULL,
    CodigoPostal    VARCHAR(10)    NOT NULL,
    SubTotal        DECIMAL(18, 2) NOT NULL,
    Total           DECIMAL(18, 2) NOT NULL,
    PRIMARY KEY (Serie, Factura)
);
