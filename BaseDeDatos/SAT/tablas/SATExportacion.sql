-- Claves de exportación del SAT (c_Exportacion), completo.
CREATE TABLE IF NOT EXISTS SATExportacion (
    Exportacion VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(150) NOT NULL
);
INSERT IGNORE INTO SATExportacion (Exportacion, Descripcion) VALUES
    ('01', 'No aplica'),
    ('02', 'Definitiva con clave A1'),
    ('03', 'Temporal'),
    ('04', 'Definitiva con clave distinta a A1 o cuando no existe enajenación en términos del CFF');
