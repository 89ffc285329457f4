-- Los CFDI con los que se relaciona la factura de una venta, con su tipo de relación (056 ucCaja los
-- elige en la selección de impresión, 069, y los graba antes de facturar: 042 clsMantOpCaja.
-- UUIDsRelacionados; la factura los lee con sp_DatosUUIDRelacionados). IdVentaR es la factura relacionada.
CREATE TABLE IF NOT EXISTS VentasUUIDRelacionados (
    IdVentaE       INT NOT NULL,
    Consecutivo    INT NOT NULL,
    TipoDeRelacion VARCHAR(2) NOT NULL,
    IdVentaR       INT NOT NULL DEFAULT 0,
    UUID           VARCHAR(36) NOT NULL,
    PRIMARY KEY (IdVentaE, Consecutivo)
);
