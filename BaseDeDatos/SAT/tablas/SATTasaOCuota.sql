-- Tasas o cuotas de impuestos del SAT (rango o valor fijo, factor, si se traslada o retiene).
CREATE TABLE IF NOT EXISTS SATTasaOCuota (
    LlaveTF        INT NOT NULL AUTO_INCREMENT PRIMARY KEY,
    RangoOFijo     VARCHAR(5) NOT NULL,
    ValorMinimo    DECIMAL(18,6) NULL,
    ValorMaximo    DECIMAL(18,6) NOT NULL,
    Impuesto       CHAR(3) NOT NULL,
    Factor         VARCHAR(6) NOT NULL,
    Traslado       BIT NOT NULL DEFAULT 0,
    Retencion      BIT NOT NULL DEFAULT 0,
    InicioVigencia DATETIME NULL,
    FinVigencia    DATETIME NULL
);
