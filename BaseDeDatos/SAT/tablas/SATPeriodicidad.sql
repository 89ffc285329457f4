-- Periodicidad del SAT (c_Periodicidad), completo.
CREATE TABLE IF NOT EXISTS SATPeriodicidad (
    Periodicidad VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(50) NOT NULL
);
INSERT IGNORE INTO SATPeriodicidad (Periodicidad, Descripcion) VALUES
    ('01', 'Diario'),
    ('02', 'Semanal'),
    ('03', 'Quincenal'),
    ('04', 'Mensual'),
    ('05', 'Bimestral');
