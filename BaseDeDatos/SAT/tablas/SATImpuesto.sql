-- Impuestos del SAT (clave 001 ISR, 002 IVA, 003 IEPS), con los que se describe cada tasa o cuota
-- de la vista vwImpuestosTasaOCuota.
CREATE TABLE IF NOT EXISTS SATImpuesto (
    Impuesto      CHAR(3) NOT NULL PRIMARY KEY,
    Descripcion   VARCHAR(60) NOT NULL,
    Retencion     BIT NOT NULL DEFAULT 0,
    Traslado      BIT NOT NULL DEFAULT 0,
    LocalOFederal VARCHAR(10) NULL
);
-- El catálogo c_Impuesto publicado, completo.
INSERT IGNORE INTO SATImpuesto (Impuesto, Descripcion, Retencion, Traslado, LocalOFederal) VALUES
    ('001', 'ISR', 1, 0, 'Federal'), ('002', 'IVA', 1, 1, 'Federal'), ('003', 'IEPS', 1, 1, 'Federal');
