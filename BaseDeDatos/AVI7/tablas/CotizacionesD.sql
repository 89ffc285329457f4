-- Cotizaciones, renglones (042 clsMantCotizaciones: sp_ConsecutivoCotizacionDetalle agrega el
-- producto, sp_RegrabarCotizacionDetalle le graba cantidad y precio; Importe con su descuento).
CREATE TABLE IF NOT EXISTS CotizacionesD (
    IdCotizacionD         INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCotizacionE         INT NOT NULL,
    Producto              VARCHAR(30) NOT NULL,
    Descripcion           VARCHAR(250) NOT NULL,
    Cantidad              DECIMAL(18,4) NOT NULL DEFAULT 0,
    Moneda                VARCHAR(3) NULL,
    TipoCambio            DECIMAL(18,6) NOT NULL DEFAULT 1,
    Precio                DECIMAL(18,4) NOT NULL DEFAULT 0,
    PrecioMN              DECIMAL(18,4) NOT NULL DEFAULT 0,
    PorcentajeDeDescuento DECIMAL(9,4) NOT NULL DEFAULT 0,
    Importe               DECIMAL(18,4) NOT NULL DEFAULT 0,
    ImporteMN             DECIMAL(18,4) NOT NULL DEFAULT 0,
    ListaDePrecios        INT NOT NULL DEFAULT 0,
    NumeroDeSerie         VARCHAR(60) NULL,
    IdCompraE             INT NULL,
    IdCompraD             INT NULL
);
