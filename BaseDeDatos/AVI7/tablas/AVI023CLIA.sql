-- Addendas asignadas a cada cliente (042 clsMantAddendas; 096 ucCliente las marca en su lista).
CREATE TABLE IF NOT EXISTS AVI023CLIA (
    Cliente INT NOT NULL,
    Addenda INT NOT NULL,
    PRIMARY KEY (Cliente, Addenda)
);
