-- Los CFDI relacionados de una factura CFDI 4.0 con su tipo de relación (059 clsFactura40.GenerarCFDI40,
-- 042 teldeLin.clsMantCFDI40.GrabarUUIDRelacionados40; su impreso los lee con sp_ReporteDeUUIDRelacionados40).
CREATE TABLE IF NOT EXISTS Comprobante40UUIDRelacionados (
    IdFacturaE     INT NOT NULL,
    TipoDeRelacion VARCHAR(2) NOT NULL,
    UUID           VARCHAR(36) NOT NULL,
    PRIMARY KEY (IdFacturaE, UUID)
);
