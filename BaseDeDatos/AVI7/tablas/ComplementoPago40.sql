-- Los pagos de un complemento de recepción de pagos 2.0 (CFDI de tipo P) que 059
-- clsFactura40PPD.GenerarCFDI40PPD emite por una parcialidad (042 clsMantCFDI40PPD.
-- GrabarDatosComplementoPago40PPD; su impreso, 017, los lee con sus documentos relacionados).
CREATE TABLE IF NOT EXISTS ComplementoPago40 (
    IdPagoE      INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdFacturaE   INT NOT NULL,
    IdAbonoE     INT NOT NULL,
    FechaPago    DATETIME NULL,
    FormaDePagoP VARCHAR(2) NULL,
    MonedaP      VARCHAR(3) NULL,
    TipoCambioP  DECIMAL(18,6) NOT NULL DEFAULT 1,
    Monto        DECIMAL(18,6) NOT NULL DEFAULT 0,
    NumOperacion VARCHAR(100) NULL,
    KEY (IdFacturaE)
);
