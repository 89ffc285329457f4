-- Los CFDI con los que se relaciona la factura de una venta, con el tipo de relación elegido al
-- facturarla (056 ucCaja y 097 ucAbonosYProductos por sp_UUIDsRelacionados; sp_DatosUUIDRelacionados
-- los lee para la factura).
CREATE TABLE IF NOT EXISTS UUIDsRelacionados (
    IdVentaE       INT NOT NULL,
    Consecutivo    INT NOT NULL,
    TipoDeRelacion VARCHAR(2) NULL,
    IdVentaR       INT NULL,
    UUID           VARCHAR(36) NULL,
    PRIMARY KEY (IdVentaE, Consecutivo)
);
