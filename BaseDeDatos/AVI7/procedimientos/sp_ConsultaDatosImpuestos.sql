-- Tasas o cuotas de impuestos del SAT, retenidos (pTipoDeImpuesto R, ImpRetSAT.xml) o trasladados (T, ImpTraSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML; 057's tax grids also read the tax object, 02 = objeto de impuesto, and the regime it applies to, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosImpuestos;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosImpuestos(IN pTipoDeImpuesto VARCHAR(1))
BEGIN
    SELECT Impuesto, Porcentaje, Descripcion, RangoOFijo, ValorMinimo, ValorMaximo, Factor, LocalOFederal,
           '02' AS ObjetoImp, CAST(NULL AS CHAR(3)) AS RegimenQueAplica
      FROM SAT.vwImpuestosTasaOCuota
     WHERE (pTipoDeImpuesto = 'R' AND Retencion = 1) OR (pTipoDeImpuesto = 'T' AND Traslado = 1)
     ORDER BY Impuesto, ValorMaximo;
END //
DELIMITER ;
