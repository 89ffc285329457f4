-- Inventarios físicos, productos contados en cada anaquel (AVI016INVA) de un inventario (AVI016INVE): la
-- existencia del sistema y los precios al capturarlos, la cuenta capturada y la verificada, y si ya se
-- aplicó (085 ucCapturarInventario, ucAplicarInventario).
CREATE TABLE IF NOT EXISTS AVI016INVD (
    IdInventarioD          INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdInventarioE          INT NOT NULL,
    Almacen                INT NOT NULL,
    Nave                   INT NOT NULL,
    Zona                   INT NOT NULL,
    Anaquel                INT NOT NULL,
    Producto               VARCHAR(30) NOT NULL,
    ExistenciaSistema      DECIMAL(18,3) NOT NULL DEFAULT 0,
    PrecioCompra           DECIMAL(18,4) NOT NULL DEFAULT 0,
    PrecioVenta            DECIMAL(18,4) NOT NULL DEFAULT 0,
    ExistenciaCaptura      DECIMAL(18,3) NOT NULL,
    FechaDeCaptura         DATETIME NOT NULL,
    UsuarioDeCaptura       VARCHAR(30) NULL,
    ExistenciaVerificacion DECIMAL(18,3) NULL,
    FechaDeVerificacion    DATETIME NULL,
    UsuarioDeVerificacion  VARCHAR(30) NULL,
    Aplicado               BIT NOT NULL DEFAULT 0,
    KEY (IdInventarioE)
);
