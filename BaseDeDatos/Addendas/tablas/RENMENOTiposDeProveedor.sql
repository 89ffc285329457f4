-- Tipos de proveedor de la addenda Renmeno (tabla "TDP" de 082 ucMiveRa): qué pide cada uno como orden de
-- compra y referencia 1, y el texto que la captura propone.
CREATE TABLE IF NOT EXISTS RENMENOTiposDeProveedor (
    TipoDeProveedor     VARCHAR(10)  NOT NULL PRIMARY KEY,
    Descripcion         VARCHAR(50)  NOT NULL,
    AccionOrdenDeCompra VARCHAR(100) NOT NULL DEFAULT '',
    TextoOrdenDeCompra  VARCHAR(50)  NOT NULL DEFAULT '',
    AccionReferencia1   VARCHAR(100) NOT NULL DEFAULT '',
    TextoReferencia1    VARCHAR(50)  NOT NULL DEFAULT ''
);
