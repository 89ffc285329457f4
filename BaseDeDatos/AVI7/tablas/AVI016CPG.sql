-- Calendario de pagos de cada cuenta por pagar: un abono por renglón, con lo pagado en él
-- (sp_GrabarCuentasPorPagar lo arma, sp_GrabarPagoAProveedor lo paga).
CREATE TABLE IF NOT EXISTS AVI016CPG (
    IdCompraE       INT NOT NULL,
    IdAbonoE        INT NOT NULL,
    FechaProgramada DATETIME NOT NULL,
    TotalAPagar     DECIMAL(18,6) NOT NULL,
    FormaDePago     VARCHAR(2) NULL,
    FechaPago       DATETIME NULL,
    ImporteDelPago  DECIMAL(18,6) NOT NULL DEFAULT 0,
    PRIMARY KEY (IdCompraE, IdAbonoE)
);
