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
