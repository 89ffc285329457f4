-- Estados del SAT (c_Estado): los de México.
CREATE TABLE IF NOT EXISTS SATEstado (
    Pais VARCHAR(3) NOT NULL,
    Estado VARCHAR(3) NOT NULL,
    Nombre VARCHAR(100) NOT NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia DATETIME NULL,
    PRIMARY KEY (Pais, Estado)
);
INSERT IGNORE INTO SATEstado (Pais, Estado, Nombre) VALUES
    ('MEX', 'AGU', 'Aguascalientes'), ('MEX', 'BCN', 'Baja California'), ('MEX', 'BCS', 'Baja California Sur'),
    ('MEX', 'CAM', 'Campeche'), ('MEX', 'CHP', 'Chiapas'), ('MEX', 'CHH', 'Chihuahua'), ('MEX', 'COA', 'Coahuila'),
    ('MEX', 'COL', 'Colima'), ('MEX', 'DIF', 'Ciudad de México'), ('MEX', 'DUR', 'Durango'), ('MEX', 'GUA', 'Guanajuato'),
    ('MEX', 'GRO', 'Guerrero'), ('MEX', 'HID', 'Hidalgo'), ('MEX', 'JAL', 'Jalisco'), ('MEX', 'MEX', 'Estado de México'),
    ('MEX', 'MIC', 'Michoacán'), ('MEX', 'MOR', 'Morelos'), ('MEX', 'NAY', 'Nayarit'), ('MEX', 'NLE', 'Nuevo León'),
    ('MEX', 'OAX', 'Oaxaca'), ('MEX', 'PUE', 'Puebla'), ('MEX', 'QUE', 'Querétaro'), ('MEX', 'ROO', 'Quintana Roo'),
    ('MEX', 'SLP', 'San Luis Potosí'), ('MEX', 'SIN', 'Sinaloa'), ('MEX', 'SON', 'Sonora'), ('MEX', 'TAB', 'Tabasco'),
    ('MEX', 'TAM', 'Tamaulipas'), ('MEX', 'TLA', 'Tlaxcala'), ('MEX', 'VER', 'Veracruz'), ('MEX', 'YUC', 'Yucatán'),
    ('MEX', 'ZAC', 'Zacatecas');
