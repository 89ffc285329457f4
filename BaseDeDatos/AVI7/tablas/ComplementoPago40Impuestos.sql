-- Los impuestos de un complemento de pagos 2.0: los de cada documento relacionado (Nivel 'DR') y los
-- del pago (Nivel 'P'), trasladados (T) y retenidos (R) (042 clsMantCFDI40PPD.GrabarDatosImpuestosDRRT40PPD,
-- GrabarDatosImpuestosTPRT40PPD, GrabarDatosImpuestosRPRT40PPD; 059 GenerarCFDI40PPD).
CREATE TABLE IF NOT EXISTS ComplementoPago40Impuestos (
    IdFacturaE     INT NOT NULL,
    IdAbonoE       INT NOT NULL,
    IdPagoE        INT NOT NULL,
    Nivel          VARCHAR(2) NOT NULL,
    TipoDeImpuesto VARCHAR(1) NOT NULL,
    Base           DECIMAL(18,6) NULL,
    Impuesto       VARCHAR(10) NULL,
    TipoFactor     VARCHAR(10) NULL,
    TasaOCuota     DECIMAL(18,6) NULL,
    Importe        DECIMAL(18,6) NOT NULL DEFAULT 0,
    ClaveImpuesto  VARCHAR(10) NULL,
    Porcentaje     INT NOT NULL DEFAULT 0,
    KEY (IdPagoE)
);
