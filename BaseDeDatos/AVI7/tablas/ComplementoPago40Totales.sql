-- Los totales del complemento de recepción de pagos 2.0 de un CFDI de tipo P (042 clsMantCFDI40PPD.
-- GrabarDatosComplementoPagoTotales40PPD; 059 GenerarCFDI40PPD).
CREATE TABLE IF NOT EXISTS ComplementoPago40Totales (
    IdFacturaE INT NOT NULL PRIMARY KEY,
    IdAbonoE   INT NOT NULL,
    Version    VARCHAR(5) NULL,
    TotalRetencionesIVA DECIMAL(18,6) NOT NULL DEFAULT 0, TotalRetencionesISR DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalRetencionesIEPS DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalTrasladosBaseIVA16 DECIMAL(18,6) NOT NULL DEFAULT 0, TotalTrasladosImpuestoIVA16 DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalTrasladosBaseIVA8 DECIMAL(18,6) NOT NULL DEFAULT 0, TotalTrasladosImpuestoIVA8 DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalTrasladosBaseIVA0 DECIMAL(18,6) NOT NULL DEFAULT 0, TotalTrasladosImpuestoIVA0 DECIMAL(18,6) NOT NULL DEFAULT 0,
    TotalTrasladosBaseIVAExento DECIMAL(18,6) NOT NULL DEFAULT 0,
    MontoTotalPagos DECIMAL(18,6) NOT NULL DEFAULT 0
);
