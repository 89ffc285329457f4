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
-- Solo las tasas que usan las pruebas (el IVA trasladado al 16 %, en la captura de precios de 095).
INSERT INTO SATTasaOCuota (RangoOFijo, ValorMinimo, ValorMaximo, Impuesto, Factor, Traslado, Retencion)
SELECT 'Fijo', NULL, 0.160000, '002', 'Tasa', 1, 0 FROM DUAL
 WHERE NOT EXISTS (SELECT 1 FROM SATTasaOCuota WHERE Impuesto = '002' AND ValorMaximo = 0.160000 AND Traslado = 1);
