-- Presentaciones de producto (046 frmCatalogoGenerico AVI009PRE; 101 ucPresentaciones).
CREATE TABLE IF NOT EXISTS AVI009PRE (
    Presentacion                                INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Descripcion                                 VARCHAR(60) NOT NULL,
    `Permite fracciones`                        BIT NOT NULL DEFAULT 0,
    `Permitir cambiar cantidad de producto`     BIT NOT NULL DEFAULT 0,
    `Permitir cambiar importe del producto`     BIT NOT NULL DEFAULT 0,
    `Permitir cambiar descripcion del producto` BIT NOT NULL DEFAULT 0,
    Usuario                                     VARCHAR(30) NULL,
    `Fecha de actualizacion`                    DATETIME NULL
);
