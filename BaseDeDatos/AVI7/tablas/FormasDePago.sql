-- Formas de pago (042 clsMantFormasDePago; 025 ucFiltroVentas1 muestra Descripcion y toma
-- FormaDePago). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS FormasDePago (
    FormaDePago INT NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(100) NOT NULL
);
