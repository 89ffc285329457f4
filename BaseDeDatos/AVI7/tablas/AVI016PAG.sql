-- Pagos a proveedores, uno por cada forma con que se pagó un abono (042
-- clsMantPagos.GrabarPagoAProveedor).
CREATE TABLE IF NOT EXISTS AVI016PAG (
    IdPago        INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdCompraE     INT NOT NULL,
    IdAbonoE      INT NOT NULL,
    Almacen       INT NOT NULL,
    FechaPago     DATETIME NOT NULL,
    MetodoDePago  VARCHAR(3) NULL,
    FormaDePago   VARCHAR(2) NULL,
    Moneda        VARCHAR(3) NULL,
    TipoCambio    DECIMAL(18,6) NOT NULL DEFAULT 1,
    Monto         DECIMAL(18,6) NOT NULL DEFAULT 0,
    Pagado        DECIMAL(18,6) NOT NULL DEFAULT 0,
    PagadoMN      DECIMAL(18,6) NOT NULL DEFAULT 0,
    NumOperacion  VARCHAR(100) NULL
);
