-- Pagos de servicios en caja, encabezado (042 clsMantOpCaja.GrabarConsecutivoPOS,
-- sp_ConsecutivoPagoEncabezadoPOS; el corte de caja 060 los lista). Solo las columnas que leen
-- sus llamadores.
CREATE TABLE IF NOT EXISTS PagosPOSE (
    IdPOSE       INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    FechaDePago  DATETIME NOT NULL,
    Almacen      INT NOT NULL,
    Caja         INT NOT NULL,
    Moneda       VARCHAR(3) NOT NULL DEFAULT 'MXN',
    TipoCambio   DECIMAL(18,6) NOT NULL DEFAULT 1,
    Conceptos    INT NOT NULL DEFAULT 0,
    ValorTotal   DECIMAL(18,2) NOT NULL DEFAULT 0,
    ValorTotalMN DECIMAL(18,2) NOT NULL DEFAULT 0,
    Cancelado    BOOLEAN NOT NULL DEFAULT FALSE,
    Usuario      VARCHAR(30) NULL
);
