-- Inventarios físicos, encabezado (085 ucInventario, ucInventarios): sucursal, fecha, descripción, tipo
-- (AVI016TDI), quién lo abrió y si ya se aplicó. Sus anaqueles están en AVI016INVA.
CREATE TABLE IF NOT EXISTS AVI016INVE (
    IdInventarioE            INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen                  INT NOT NULL,
    Fecha                    DATETIME NOT NULL,
    Descripcion              VARCHAR(250) NOT NULL,
    TipoDeInventario         CHAR(2) NULL,
    UsuarioDeApertura        VARCHAR(30) NULL,
    Aplicado                 BIT NOT NULL DEFAULT 0,
    FechaDeAplicacion        DATETIME NULL,
    UsuarioDeAplicacion      VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
