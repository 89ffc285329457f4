-- Los documentos relacionados de cada pago de un complemento de pagos 2.0: la factura pagada (su UUID),
-- la parcialidad y los saldos (042 clsMantCFDI40PPD.GrabarDatosDoctoRelacionado40PPD; 059 GenerarCFDI40PPD).
CREATE TABLE IF NOT EXISTS ComplementoPago40DR (
    IdFacturaE       INT NOT NULL,
    IdAbonoE         INT NOT NULL,
    IdPagoE          INT NOT NULL,
    IdDocumento      VARCHAR(36) NULL,
    Serie            VARCHAR(25) NULL,
    Folio            VARCHAR(40) NULL,
    MonedaDR         VARCHAR(3) NULL,
    EquivalenciaDR   DECIMAL(18,6) NOT NULL DEFAULT 1,
    ImpSaldoAnt      DECIMAL(18,6) NOT NULL DEFAULT 0,
    ImpPagado        DECIMAL(18,6) NOT NULL DEFAULT 0,
    ImpSaldoInsoluto DECIMAL(18,6) NOT NULL DEFAULT 0,
    ObjetoImpDR      VARCHAR(2) NULL,
    KEY (IdPagoE)
);
