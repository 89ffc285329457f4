-- Países del SAT (c_Pais); catálogo grande: solo las filas que se usan.
CREATE TABLE IF NOT EXISTS SATPais (
    Pais VARCHAR(3) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL,
    FormatoCodigoPostal VARCHAR(50) NULL,
    Predeterminado BIT NOT NULL DEFAULT 0,
    Visible BIT NOT NULL DEFAULT 1
);
INSERT IGNORE INTO SATPais (Pais, Descripcion, Predeterminado) VALUES
    ('MEX', 'México', 1);
