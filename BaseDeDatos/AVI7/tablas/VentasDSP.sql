-- Los subproductos elegidos para un renglón de venta de un kit que los pide (056 ucCaja con 020
-- clsCapturarSubProducto; 042 clsMantOpCaja.GrabarSubProductosVenta los graba).
CREATE TABLE IF NOT EXISTS VentasDSP (
    IdVentaE    INT NOT NULL,
    IdVentaD    INT NOT NULL,
    Producto    VARCHAR(30) NOT NULL,
    Descripcion VARCHAR(250) NULL,
    Cantidad    DECIMAL(18,6) NOT NULL DEFAULT 0,
    Costo       DECIMAL(18,6) NOT NULL DEFAULT 0,
    CostoMN     DECIMAL(18,6) NOT NULL DEFAULT 0,
    KEY (IdVentaE, IdVentaD)
);
