-- Impuestos de un renglón de compra (042 clsMantProductos.DSDatosProductoVenta los lee con
-- sp_ConsultaImpuestosPorProducto para el producto capturado). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS AVI014COMDImpuestos (
    IdCompraE      INT NOT NULL,
    IdCompraD      INT NOT NULL,
    ClaveImpuesto  VARCHAR(5) NOT NULL,
    TipoDeImpuesto CHAR(1) NOT NULL,
    Descripcion    VARCHAR(100) NULL,
    Porcentaje     DECIMAL(18,6) NOT NULL DEFAULT 0,
    ValorMaximo    DECIMAL(18,6) NOT NULL DEFAULT 0,
    `Impuesto fijo` BIT NOT NULL DEFAULT 0,
    Lista          INT NULL
);
