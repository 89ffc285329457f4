-- Municipios del SAT (c_Municipio); catálogo grande: solo las filas que se usan.
CREATE TABLE IF NOT EXISTS SATMunicipio (
    Pais VARCHAR(3) NOT NULL,
    Estado VARCHAR(3) NOT NULL,
    Municipio VARCHAR(3) NOT NULL,
    Descripcion VARCHAR(150) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    PRIMARY KEY (Pais, Estado, Municipio)
);
INSERT IGNORE INTO SATMunicipio (Pais, Estado, Municipio, Descripcion) VALUES ('MEX', 'AGU', '001', 'Aguascalientes'), ('MEX', 'JAL', '039', 'Guadalajara');
