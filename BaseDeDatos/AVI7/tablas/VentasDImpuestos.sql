-- Impuestos de cada renglón de una venta (la caja de 056 los calcula por renglón: Impuesto, TipoFactor,
-- TasaOCuota); el ticket los suma (sp_TicketDeVentaImpuestos). Solo las columnas que leen sus llamadores.
CREATE TABLE IF NOT EXISTS VentasDImpuestos (
    IdVentaE   INT NOT NULL,
    IdVentaD   INT NOT NULL,
    Impuesto   VARCHAR(3) NOT NULL,
    TipoFactor VARCHAR(10) NOT NULL,
    TasaOCuota DECIMAL(18,6) NOT NULL,
    Importe    DECIMAL(18,4) NOT NULL
);
