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
-- El catálogo c_TasaOCuota publicado, completo: el IVA al 0, 8 (región fronteriza) y 16 % y su
-- retención (rango hasta el 16 %), las tasas del IEPS y su cuota (rango), y la retención del ISR
-- (rango hasta el 35 %). Una tasa ya registrada no se vuelve a insertar.
INSERT INTO SATTasaOCuota (RangoOFijo, ValorMinimo, ValorMaximo, Impuesto, Factor, Traslado, Retencion)
SELECT c.RangoOFijo, c.ValorMinimo, c.ValorMaximo, c.Impuesto, c.Factor, c.Traslado, c.Retencion
  FROM (SELECT 'Fijo' AS RangoOFijo, NULL AS ValorMinimo, 0.000000 AS ValorMaximo, '002' AS Impuesto, 'Tasa' AS Factor, 1 AS Traslado, 0 AS Retencion
        UNION ALL SELECT 'Fijo', NULL, 0.160000, '002', 'Tasa', 1, 0
        UNION ALL SELECT 'Rango', 0.000000, 0.160000, '002', 'Tasa', 0, 1
        UNION ALL SELECT 'Fijo', NULL, 0.080000, '002', 'Tasa', 1, 0
        UNION ALL SELECT 'Fijo', NULL, 0.265000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.300000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.530000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.500000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 1.600000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.304000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.250000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.090000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.080000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.070000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.060000, '003', 'Tasa', 1, 1
        UNION ALL SELECT 'Fijo', NULL, 0.030000, '003', 'Tasa', 1, 0
        UNION ALL SELECT 'Fijo', NULL, 0.000000, '003', 'Tasa', 1, 0
        UNION ALL SELECT 'Rango', 0.000000, 43.770000, '003', 'Cuota', 1, 1
        UNION ALL SELECT 'Rango', 0.000000, 0.350000, '001', 'Tasa', 0, 1) c
 WHERE NOT EXISTS (SELECT 1 FROM SATTasaOCuota t
                    WHERE t.RangoOFijo = c.RangoOFijo AND t.Impuesto = c.Impuesto AND t.Factor = c.Factor
                      AND t.ValorMaximo = c.ValorMaximo AND t.Traslado = c.Traslado AND t.Retencion = c.Retencion);
