-- Renglones de el membrete del ticket, en su orden, con negritas y doble tamaño (099 ucMembretes).
CREATE TABLE IF NOT EXISTS AVI020MEMD (
    Membrete    INT NOT NULL,
    Renglon     INT NOT NULL,
    Descripcion VARCHAR(100) NOT NULL,
    Negritas    BIT NOT NULL DEFAULT 0,
    DobleTamaño BIT NOT NULL DEFAULT 0,
    PRIMARY KEY (Membrete, Renglon)
);
