-- Cuentas por pagar: una por compra a crédito (042 clsMantCXP.GrabarCuentaPorPagar).
CREATE TABLE IF NOT EXISTS AVI016CXP (
    IdCompraE        INT NOT NULL PRIMARY KEY,
    Moneda           VARCHAR(3) NOT NULL,
    TipoCambio       DECIMAL(18,6) NOT NULL DEFAULT 1,
    Anticipo         DECIMAL(18,6) NOT NULL DEFAULT 0,
    CantidadDeAbonos INT NOT NULL,
    PeriodoDeTiempo  INT NULL,
    APartirDe        DATETIME NULL,
    TotalAPagar      DECIMAL(18,6) NOT NULL,
    Cancelada        BIT NOT NULL DEFAULT 0
);
