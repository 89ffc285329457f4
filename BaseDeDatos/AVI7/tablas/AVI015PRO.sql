-- Productos (046 frmCatalogoGenerico AVI015PRO): la clasificación por la que filtra el reporte general de
-- ventas (030 con 025 ucFiltroGeneral); el código alterno y si es kit, que muestra la oferta (053). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI015PRO (
    Producto     VARCHAR(30) NOT NULL PRIMARY KEY,
    Descripcion  VARCHAR(250) NOT NULL,
    Departamento INT NULL,
    Familia      INT NULL,
    Marca        INT NULL,
    Talla        INT NULL,
    Color        INT NULL,
    Modelo       VARCHAR(50) NULL,
    CodigoAlterno VARCHAR(50) NULL,
    KitArmado    BIT NOT NULL DEFAULT 0
);
