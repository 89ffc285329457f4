-- Métodos de pago del SAT (042 clsMantMetodosDePago, en la base SAT; 025 ucFiltroVentas1 muestra
-- Descripcion y toma MetodoDePago). Solo consulta.
CREATE TABLE IF NOT EXISTS SATMetodoDePago (
    MetodoDePago VARCHAR(3) NOT NULL PRIMARY KEY,
    Descripcion  VARCHAR(100) NOT NULL
);
