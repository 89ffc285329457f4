-- Renglones de la leyenda del ticket, en su orden, con negritas y doble tamaño (027 ucLeyendas).
CREATE TABLE IF NOT EXISTS AVI021LEYD (
    Leyenda     INT NOT NULL,
    Renglon     INT NOT NULL,
    Descripcion VARCHAR(100) NOT NULL,
    Negritas    BIT NOT NULL DEFAULT 0,
    DobleTamaño BIT NOT NULL DEFAULT 0,
    PRIMARY KEY (Leyenda, Renglon)
);
