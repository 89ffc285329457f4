-- Claves de unidad del SAT (046 frmCatalogoGenerico SATClaveUnidad en la base SAT; solo consulta).
CREATE TABLE IF NOT EXISTS SATClaveUnidad (
    ClaveUnidad    VARCHAR(3) NOT NULL PRIMARY KEY,
    Nombre         VARCHAR(150) NOT NULL,
    Descripcion    VARCHAR(700) NULL,
    Nota           VARCHAR(700) NULL,
    InicioVigencia DATETIME NULL,
    FinVigencia    DATETIME NULL,
    Simbolo        VARCHAR(30) NULL,
    Predeterminado BIT NOT NULL DEFAULT 0
);
-- Solo las claves que usan las pruebas (la pieza, en el editor de productos de 004).
INSERT IGNORE INTO SATClaveUnidad (ClaveUnidad, Nombre, Descripcion, Simbolo) VALUES
    ('H87', 'Pieza', 'Número de objetos individuales.', NULL);
