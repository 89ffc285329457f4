-- Impuestos aplicables: cada tasa o cuota con la descripción de su impuesto y su valor máximo
-- como porcentaje (046 frmCatalogoGenerico, Productos > Porcentajes generales > Impuestos
-- aplicables; sólo consulta).
CREATE OR REPLACE VIEW vwImpuestosTasaOCuota AS
SELECT t.Impuesto, t.ValorMaximo * 100 AS Porcentaje, t.LlaveTF, i.Descripcion, t.RangoOFijo, t.ValorMinimo,
       t.ValorMaximo, t.Factor, t.Traslado, t.Retencion, i.LocalOFederal, t.InicioVigencia, t.FinVigencia
  FROM SATTasaOCuota t
  JOIN SATImpuesto i ON i.Impuesto = t.Impuesto;
