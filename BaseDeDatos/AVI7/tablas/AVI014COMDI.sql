-- Impuestos que aplica cada lista de precios a una partida de compra: retenidos (R) o trasladados
-- (T), por su tasa (042 clsMantImpuestos.RegrabarImpuestosPorLDP y
-- ConsultaImpuestosPorIdCompraEyDListaTDI; 095 ucCapturarPrecios por 076 frmWImpuestosJALRENOR).
CREATE TABLE IF NOT EXISTS AVI014COMDI (
    IdCompraE      INT NOT NULL,
    IdCompraD      INT NOT NULL,
    Lista          INT NOT NULL,
    TipoDeImpuesto VARCHAR(1) NOT NULL,
    Porcentaje     DECIMAL(18,6) NOT NULL,
    PRIMARY KEY (IdCompraE, IdCompraD, Lista, TipoDeImpuesto, Porcentaje)
);
