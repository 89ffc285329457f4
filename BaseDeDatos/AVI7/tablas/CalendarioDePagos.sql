-- Calendario de pagos de una venta a crédito: cada parcialidad con su fecha e importe (el ticket la imprime,
-- sp_CalendarioDePagosPorIdVentaE). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS CalendarioDePagos (
    IdVentaE     INT NOT NULL,
    NumeroDePago INT NOT NULL,
    FechaDePago  DATE NOT NULL,
    Importe      DECIMAL(18,2) NOT NULL,
    PRIMARY KEY (IdVentaE, NumeroDePago)
);
