-- Impuestos trasladados (T) y retenidos (R) de cada concepto de una factura CFDI 4.0 (059
-- clsFactura40.GenerarCFDI40, 042 teldeLin.clsMantCFDI40.GrabarDatosImpuestosRT40).
CREATE TABLE IF NOT EXISTS Comprobante40DImpuestos (
    IdFacturaE     INT NOT NULL,
    IdFacturaD     INT NOT NULL,
    Base           DECIMAL(18,6) NOT NULL,
    TipoDeImpuesto VARCHAR(1) NOT NULL,
    Impuesto       VARCHAR(10) NULL,
    TipoFactor     VARCHAR(10) NULL,
    TasaOCuota     DECIMAL(18,6) NOT NULL,
    Importe        DECIMAL(18,6) NOT NULL,
    ClaveImpuesto  VARCHAR(3) NULL,
    Porcentaje     INT NOT NULL DEFAULT 0
);
