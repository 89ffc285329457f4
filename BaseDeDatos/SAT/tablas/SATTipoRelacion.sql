-- Tipos de relación entre CFDI del SAT (c_TipoRelacion), completo.
CREATE TABLE IF NOT EXISTS SATTipoRelacion (
    TipoDeRelacion VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(150) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    VisibleEnCajas BIT NOT NULL DEFAULT 1
);
INSERT IGNORE INTO SATTipoRelacion (TipoDeRelacion, Descripcion) VALUES
    ('01', 'Nota de crédito de los documentos relacionados'),
    ('02', 'Nota de débito de los documentos relacionados'),
    ('03', 'Devolución de mercancía sobre facturas o traslados previos'),
    ('04', 'Sustitución de los CFDI previos'),
    ('05', 'Traslados de mercancías facturados previamente'),
    ('06', 'Factura generada por los traslados previos'),
    ('07', 'CFDI por aplicación de anticipo');
