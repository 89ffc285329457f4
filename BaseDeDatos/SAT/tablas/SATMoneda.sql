-- Monedas del SAT (c_Moneda); catálogo grande: solo las filas que se usan.
CREATE TABLE IF NOT EXISTS SATMoneda (
    Moneda VARCHAR(3) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL,
    Decimales INT NOT NULL DEFAULT 2,
    PorcentajeVariacion DECIMAL(9,2) NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    Predeterminado BIT NOT NULL DEFAULT 0,
    Visible BIT NOT NULL DEFAULT 1
);
INSERT IGNORE INTO SATMoneda (Moneda, Descripcion, Predeterminado) VALUES
    ('MXN', 'Peso Mexicano', 1),
    ('USD', 'Dolar americano', 0);
