-- Anaqueles de cada zona (archivo ANA.xml).
CREATE TABLE IF NOT EXISTS AVI002ANA (
    Almacen INT NOT NULL,
    IdNave INT NOT NULL,
    IdZona INT NOT NULL,
    IdAnaquel INT NOT NULL,
    Descripcion VARCHAR(60) NOT NULL,
    StockMinimo DECIMAL(18,3) NULL,
    StockMaximo DECIMAL(18,3) NULL,
    Activo BIT NOT NULL DEFAULT 1,
    -- Medidas, capacidad y peso que graba 064 ucAnaquel.
    Alto DECIMAL(18,3) NULL, Ancho DECIMAL(18,3) NULL, Largo DECIMAL(18,3) NULL, Capacidad DECIMAL(18,3) NULL, Peso DECIMAL(18,3) NULL,
    PRIMARY KEY (Almacen, IdNave, IdZona, IdAnaquel)
);
