-- Cotizaciones, encabezado (042 clsMantCotizaciones.GrabarCotizacion: fecha, almacén, cotizador,
-- número de cotización, moneda, usuario; el cotizador le graba cliente, vendedor, comisión y
-- observaciones). 037 las reimprime; 056 ucCotizador las recupera.
CREATE TABLE IF NOT EXISTS CotizacionesE (
    IdCotizacionE            INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FechaDeCotizacion        DATETIME NOT NULL,
    Almacen                  INT NOT NULL,
    Cotizador                INT NOT NULL,
    Cotizacion               BIGINT NOT NULL,
    Moneda                   VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio               DECIMAL(18,6) NOT NULL DEFAULT 1,
    Cliente                  INT NULL,
    Vendedor                 INT NULL,
    PorcentajeDeComision     DECIMAL(18,6) NOT NULL DEFAULT 0,
    Observaciones            VARCHAR(500) NULL,
    Usuario                  VARCHAR(30) NULL,
    `Fecha de actualizacion` DATETIME NULL
);
