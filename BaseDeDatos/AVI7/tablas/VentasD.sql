-- Renglones de cada venta (042 clsMantOpCaja: sp_ConsecutivoVentaDetalle agrega el producto,
-- sp_RegrabarVentaDetalle graba cantidad y precio).
CREATE TABLE IF NOT EXISTS VentasD (
    IdVentaE              INT NOT NULL,
    IdVentaD              INT NOT NULL,
    Producto              VARCHAR(30) NOT NULL,
    Descripcion           VARCHAR(250) NULL,
    Cantidad              DECIMAL(18,3) NOT NULL DEFAULT 0,
    Moneda                VARCHAR(3) NULL,
    TipoCambio            DECIMAL(18,6) NOT NULL DEFAULT 1,
    PrecioUnitario        DECIMAL(18,6) NOT NULL DEFAULT 0,
    PrecioUnitarioMN      DECIMAL(18,6) NOT NULL DEFAULT 0,
    PorcentajeDeDescuento DECIMAL(9,4) NOT NULL DEFAULT 0,
    ListaDePrecios        INT NOT NULL DEFAULT 0,
    NumeroDeSerie         VARCHAR(60) NULL,
    IdCompraE             INT NULL,
    IdCompraD             INT NULL,
    PRIMARY KEY (IdVentaE, IdVentaD)
);
