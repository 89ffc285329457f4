-- Zonas de cada nave (archivo ZNA.xml).
CREATE TABLE IF NOT EXISTS AVI002ZNA (
    Almacen INT NOT NULL,
    IdNave INT NOT NULL,
    IdZona INT NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    Activo BIT NOT NULL DEFAULT 1,
    PRIMARY KEY (Almacen, IdNave, IdZona)
);
