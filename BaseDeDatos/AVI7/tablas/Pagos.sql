-- Pagos de cada venta o abono, una fila por forma de pago (042 clsMantPagos.GrabarPago; 061 los
-- desglosa, el corte de caja 060 los suma por forma de pago).
CREATE TABLE IF NOT EXISTS Pagos (
    IdPagoE       INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdVentaE      INT NOT NULL,
    IdAbonoE      INT NOT NULL DEFAULT 0,
    Almacen       INT NOT NULL,
    Caja          INT NOT NULL,
    FechaPago     DATETIME NOT NULL,
    MetodoDePago  VARCHAR(3) NULL,
    FormaDePagoP  VARCHAR(2) NOT NULL,
    MonedaP       VARCHAR(3) NOT NULL,
    TipoCambioP   DECIMAL(18,6) NOT NULL DEFAULT 1,
    Monto         DECIMAL(18,2) NOT NULL DEFAULT 0,
    MontoMN       DECIMAL(18,2) NOT NULL DEFAULT 0,
    Pagado        DECIMAL(18,2) NOT NULL DEFAULT 0,
    PagadoMN      DECIMAL(18,2) NOT NULL DEFAULT 0,
    NumOperacion  VARCHAR(100) NULL,
    KEY (IdVentaE, IdAbonoE)
);
