-- Tipos de documento (046 frmCatalogoGenerico, tabla AVI003TDD; solo consulta).
CREATE TABLE IF NOT EXISTS AVI003TDD (
    TipoDeDocumento      INT NOT NULL PRIMARY KEY,
    Descripcion          VARCHAR(60) NOT NULL,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
