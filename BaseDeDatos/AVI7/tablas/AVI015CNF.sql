-- Configuraciones del catálogo general de productos, la vigente al final (archivo ConfCPL.xml).
CREATE TABLE IF NOT EXISTS AVI015CNF (
    Id INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion VARCHAR(60) NOT NULL,
    Uso VARCHAR(1) NULL,
    Usuario VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
