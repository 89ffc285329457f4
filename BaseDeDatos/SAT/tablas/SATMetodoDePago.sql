-- Métodos de pago del SAT (c_MetodoPago), completo (042 clsMantMetodosDePago, en la base SAT; 025
-- ucFiltroVentas1 muestra Descripcion y toma MetodoDePago; 057 frmFormaDePago). Solo consulta.
CREATE TABLE IF NOT EXISTS SATMetodoDePago (
    MetodoDePago VARCHAR(3) NOT NULL PRIMARY KEY,
    Descripcion  VARCHAR(100) NOT NULL
);
INSERT IGNORE INTO SATMetodoDePago (MetodoDePago, Descripcion) VALUES
    ('PUE', 'Pago en una sola exhibición'),
    ('PPD', 'Pago en parcialidades o diferido');
