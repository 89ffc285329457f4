-- Renglones de una nota de crédito a cliente: cada uno, la cantidad devuelta de un renglón de una venta
-- (042 clsMantNotasDeCredito.GrabarNotaDeCreditoDetalle); su importe y sus impuestos son los de ese renglón
-- en la proporción devuelta.
CREATE TABLE IF NOT EXISTS NotasDeCreditoD (
    IdNDCD               INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    IdNDCE               INT NOT NULL,
    IdVentaE             INT NOT NULL,
    IdVentaD             INT NOT NULL,
    CantidadDevuelta     DECIMAL(18,3) NOT NULL,
    Usuario              VARCHAR(30) NULL,
    FechaDeActualizacion DATETIME NULL
);
