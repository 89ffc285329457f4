-- Porcentajes generales para el precio de venta (046 frmCatalogoGenerico AVI014PLP; 100 ucPorcentajeLDPBase).
CREATE TABLE IF NOT EXISTS AVI014PLP (
    Lista                           INT NOT NULL PRIMARY KEY,
    Porcentaje                      DECIMAL(18,6) NOT NULL DEFAULT 0,
    `Mostrar como opcion de precio` BIT NOT NULL DEFAULT 0,
    `Cantidad de producto`          DECIMAL(18,3) NOT NULL DEFAULT 0,
    Descripcion                     VARCHAR(60) NULL,
    `Requiere autorizacion`         BIT NOT NULL DEFAULT 0,
    `Fecha de actualizacion`        DATETIME NULL,
    Usuario                         VARCHAR(30) NULL
);
-- Las listas de precios existen de antemano (la rejilla sólo las modifica): la 0 es el precio
-- base de las demás; las listas 1 a 4 son las que ofrecen la venta y la cotización.
INSERT IGNORE INTO AVI014PLP (Lista, Porcentaje, Descripcion) VALUES
    (0, 0, 'PRECIO BASE'), (1, 0, 'LISTA 1'), (2, 0, 'LISTA 2'), (3, 0, 'LISTA 3'), (4, 0, 'LISTA 4');
