-- Tipos de documento (046 frmCatalogoGenerico, tabla AVI003TDD; solo consulta; 032 y 057 muestran
-- los de MostrarEnCompras).
CREATE TABLE IF NOT EXISTS AVI003TDD (
    TipoDeDocumento      VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion          VARCHAR(60) NOT NULL,
    MostrarEnCompras     BIT NOT NULL DEFAULT 0,
    PermitirCapturaDirecta BIT NOT NULL DEFAULT 0,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
-- Los tipos que el código compara: los documentos de compra (057: F factura, R remisión, I
-- inventario, K kit, T traspaso) y los movimientos que escriben los demás (093 TR/TA, 029 CR/CA,
-- 104 SR/SA).
INSERT IGNORE INTO AVI003TDD (TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta) VALUES
    ('F', 'FACTURA', 1, 1), ('R', 'REMISION', 1, 1), ('I', 'INVENTARIO', 1, 0), ('K', 'KIT', 1, 0), ('T', 'TRASPASO', 1, 0),
    ('TR', 'TRANSFERENCIA ENVIADA', 0, 0), ('TA', 'TRANSFERENCIA RECIBIDA', 0, 0), ('CR', 'CONVERSION ENVIADA', 0, 0),
    ('CA', 'CONVERSION RECIBIDA', 0, 0), ('SR', 'SUBDIVISION ENVIADA', 0, 0), ('SA', 'SUBDIVISION RECIBIDA', 0, 0);
