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
INSERT IGNORE INTO SATMoneda (Moneda, Descripcion, Decimales, PorcentajeVariacion, InicioVigencia, Predeterminado) VALUES
    ('MXN', 'Peso Mexicano', 2, 500, '2017-01-01', 1),
    ('USD', 'Dolar americano', 2, 500, '2017-01-01', 0);
