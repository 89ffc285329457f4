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
