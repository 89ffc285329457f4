-- Meses del SAT (c_Meses), completo.
CREATE TABLE IF NOT EXISTS SATMeses (
    Meses VARCHAR(2) NOT NULL PRIMARY KEY,
    Descripcion VARCHAR(50) NOT NULL
);
INSERT IGNORE INTO SATMeses (Meses, Descripcion) VALUES
    ('01', 'Enero'),
    ('02', 'Febrero'),
    ('03', 'Marzo'),
    ('04', 'Abril'),
    ('05', 'Mayo'),
    ('06', 'Junio'),
    ('07', 'Julio'),
    ('08', 'Agosto'),
    ('09', 'Septiembre'),
    ('10', 'Octubre'),
    ('11', 'Noviembre'),
    ('12', 'Diciembre'),
    ('13', 'Enero-Febrero'),
    ('14', 'Marzo-Abril'),
    ('15', 'Mayo-Junio'),
    ('16', 'Julio-Agosto'),
    ('17', 'Septiembre-Octubre'),
    ('18', 'Noviembre-Diciembre');
