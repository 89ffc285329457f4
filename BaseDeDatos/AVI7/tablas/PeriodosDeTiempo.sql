-- Periodos de tiempo (archivo PDT.xml).
CREATE TABLE IF NOT EXISTS PeriodosDeTiempo (
    Periodo INT NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(60) NOT NULL,
    EquivalenciaEnDias INT NOT NULL DEFAULT 0,
    Usuario VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
