-- Estados del SAT (c_Estado); solo las filas que se usan.
CREATE TABLE IF NOT EXISTS SATEstado (
    Pais VARCHAR(3) NOT NULL,
    Estado VARCHAR(3) NOT NULL,
    Nombre VARCHAR(100) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    PRIMARY KEY (Pais, Estado)
);
