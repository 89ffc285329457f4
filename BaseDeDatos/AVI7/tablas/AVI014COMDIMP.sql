-- Impuestos de cada partida de compra, retenidos (R) o trasladados (T), con su tasa, base e importe
-- (042 clsMantCompras.RegistrarImpuestoCompraDetalle los graba; sp_ConsultaImpuestosPorProductoDeCompra
-- los lee).
CREATE TABLE IF NOT EXISTS AVI014COMDIMP (
    IdCompraE      INT NOT NULL,
    IdCompraD      INT NOT NULL,
    TipoDeImpuesto VARCHAR(1) NOT NULL,
    Impuesto       VARCHAR(3) NULL,
    Tasa           DECIMAL(18,6) NOT NULL DEFAULT 0,
    Importe        DECIMAL(18,6) NOT NULL DEFAULT 0,
    Base           DECIMAL(18,6) NOT NULL DEFAULT 0,
    ClaveImpuesto  VARCHAR(10) NULL,
    Porcentaje     INT NOT NULL DEFAULT 0,
    Moneda         VARCHAR(3) NULL,
    TipoCambio     DECIMAL(18,6) NOT NULL DEFAULT 1,
    KEY (IdCompraE, IdCompraD)
);
