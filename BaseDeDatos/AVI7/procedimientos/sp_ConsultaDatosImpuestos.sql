-- Tasas o cuotas de impuestos del SAT, retenidos (pTipoDeImpuesto R, ImpRetSAT.xml) o trasladados (T, ImpTraSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosImpuestos;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosImpuestos(IN pTipoDeImpuesto VARCHAR(1))
BEGIN
    SELECT Impuesto, Porcentaje, Descripcion, RangoOFijo, ValorMinimo, ValorMaximo, Factor, LocalOFederal
      FROM SAT.vwImpuestosTasaOCuota
     WHERE (pTipoDeImpuesto = 'R' AND Retencion = 1) OR (pTipoDeImpuesto = 'T' AND Traslado = 1)
     ORDER BY Impuesto, ValorMaximo;
END //
DELIMITER ;
