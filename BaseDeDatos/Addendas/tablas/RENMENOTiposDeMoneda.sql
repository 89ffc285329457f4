-- Monedas de la addenda Renmeno (042 clsAddendaRenmeno.DSInformacionAddendaRenmeno, tabla "TDM" de 082 ucMiveRa).
CREATE TABLE IF NOT EXISTS RENMENOTiposDeMoneda (
    TipoMoneda   VARCHAR(5)     NOT NULL PRIMARY KEY,
    Descripcion  VARCHAR(50)    NOT NULL,
    TipoDeCambio DECIMAL(18, 4) NOT NULL DEFAULT 1
);
