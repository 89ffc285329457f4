-- Ventas, encabezado (042 clsMantOpCaja.GrabarVenta: fecha, almacén, caja, operación, moneda,
-- usuario; la caja le graba cliente, vendedor, comisión y observaciones, 042 clsMantPagos.GrabarPago el método y la forma
-- de pago). Lo leen los reportes de ventas, el visor de ventas 051, 077, 103, 010 y el corte 060.
CREATE TABLE IF NOT EXISTS VentasE (
    IdVentaE                 INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FechaDeVenta             DATETIME NOT NULL,
    Almacen                  INT NOT NULL,
    Caja                     INT NULL,
    Cliente                  INT NULL,
    MetodoDePago             VARCHAR(3) NULL,
    FormaDePago              INT NULL,
    Usuario                  VARCHAR(30) NULL,
    Operacion                BIGINT NOT NULL DEFAULT 0,
    Moneda                   VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio               DECIMAL(18,6) NOT NULL DEFAULT 1,
    Vendedor                 INT NULL,
    PorcentajeDeComision     DECIMAL(18,6) NOT NULL DEFAULT 0,
    Observaciones            VARCHAR(500) NULL,
    IdCotizacion             INT NULL,
    OrdenDeCompra            VARCHAR(30) NULL,
    OperacionCancelada       BOOLEAN NOT NULL DEFAULT FALSE,
    LetraDeFactura           VARCHAR(10) NULL,
    NumeroDeFactura          INT NULL,
    -- Clave de exportación del SAT que lleva su factura (059; 01: no aplica).
    Exportacion              VARCHAR(2) NOT NULL DEFAULT '01',
    `Fecha de actualizacion` DATETIME NULL
);
