-- Naves de cada almacén (064 ucNaves; archivo NAV.xml).
CREATE TABLE IF NOT EXISTS AVI002NAV (
    Almacen INT NOT NULL,
    IdNave INT NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    Ubicacion VARCHAR(100) NULL,
    Activo BIT NOT NULL DEFAULT 1,
    PRIMARY KEY (Almacen, IdNave)
);
