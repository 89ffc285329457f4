-- Tipos de cambio de cada moneda por fecha (042 clsMantHistoricoMonedas); las monedas del SAT
-- (sp_TiposDeMonedaPorDescripcionSAT) llevan el último, y 1 la que no tiene ninguno; UsarVC, UsarVV y
-- UsarVP dicen qué valor se toma (compra, venta o promedio).
CREATE TABLE IF NOT EXISTS HistoricoMonedas (
    Moneda        VARCHAR(3) NOT NULL,
    Fecha         DATE NOT NULL,
    ValorDeCompra DECIMAL(18,6) NOT NULL,
    ValorDeVenta  DECIMAL(18,6) NOT NULL,
    ValorPromedio DECIMAL(18,6) NOT NULL,
    -- La hora del registro y el valor que se usa (072 ucSATTipoDeMoneda, uno por día).
    Hora          TIME NOT NULL DEFAULT '00:00:00',
    UsarVC        BOOLEAN NOT NULL DEFAULT 1,
    UsarVV        BOOLEAN NOT NULL DEFAULT 0,
    UsarVP        BOOLEAN NOT NULL DEFAULT 0,
    PRIMARY KEY (Moneda, Fecha)
);
