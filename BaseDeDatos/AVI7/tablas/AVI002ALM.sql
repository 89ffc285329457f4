-- Almacenes (046 frmLogin y 044 los listan por Nombre y Almacen). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI002ALM (
    Almacen INT NOT NULL PRIMARY KEY,
    Nombre VARCHAR(100) NOT NULL
);
