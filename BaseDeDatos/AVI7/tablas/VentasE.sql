-- Encabezado de cada venta de caja (042 clsMantOpCaja: sp_GrabarVenta la crea, la caja le graba
-- cliente y vendedor; la consultan 051, 077, 103, 010 y el corte de caja 060).
CREATE TABLE IF NOT EXISTS VentasE (
    IdVentaE                 INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    Almacen                  INT NOT NULL,
    Caja                     INT NOT NULL,
    Operacion                BIGINT NOT NULL,
    `Fecha de venta`         DATE NOT NULL,
    `Hora de venta`          TIME NOT NULL,
    Moneda                   VARCHAR(3) NOT NULL,
    TipoCambio               DECIMAL(18,6) NOT NULL DEFAULT 1,
    Cliente                  INT NOT NULL DEFAULT 0,
    Vendedor                 INT NOT NULL DEFAULT 0,
    PorcentajeDeComision     DECIMAL(9,4) NOT NULL DEFAULT 0,
    IdCotizacion             INT NULL,
    OrdenDeCompra            VARCHAR(30) NULL,
    MetodoDePago             VARCHAR(3) NOT NULL DEFAULT 'PUE',
    FormaDePago              VARCHAR(2) NULL,
    `Operacion cancelada`    BIT NOT NULL DEFAULT 0,
    `Letra de Factura`       VARCHAR(10) NULL,
    `Numero de Factura`      INT NULL,
    Observaciones            VARCHAR(250) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL,
    UNIQUE KEY (Almacen, Caja, Operacion)
);
