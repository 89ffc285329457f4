-- Los anaqueles (AVI002ANA) que cuenta un inventario físico (AVI016INVE); 085 ucInventario.
CREATE TABLE IF NOT EXISTS AVI016INVA (
    IdInventarioE INT NOT NULL,
    Almacen       INT NOT NULL,
    Nave          INT NOT NULL,
    Zona          INT NOT NULL,
    Anaquel       INT NOT NULL,
    Aplicado      BIT NOT NULL DEFAULT 0,
    PRIMARY KEY (IdInventarioE, Almacen, Nave, Zona, Anaquel)
);
