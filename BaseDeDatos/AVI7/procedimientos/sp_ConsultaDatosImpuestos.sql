-- Tasas o cuotas de impuestos del SAT, retenidos (pTipoDeImpuesto R, ImpRetSAT.xml) o trasladados (T, ImpTraSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML; el porcentaje entero, los valores mínimo y máximo también como porcentaje (las rejillas los muestran bajo "%" y 095, 056 y 057 los dividen entre 100; el mínimo de una tasa fija, 0) y el objeto de impuesto como indicador, como los lee LeerXMLyLlenarDataSet; las rejillas de 057 leen también el objeto de impuesto y el régimen al que aplica, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosImpuestos;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosImpuestos(IN pTipoDeImpuesto VARCHAR(1))
BEGIN
    SELECT Impuesto, CAST(Porcentaje AS SIGNED) AS Porcentaje, Descripcion, RangoOFijo, IFNULL(ValorMinimo, 0) * 100 AS ValorMinimo, ValorMaximo * 100 AS ValorMaximo, Factor, LocalOFederal,
           Traslado | Retencion AS ObjetoImp, CAST(NULL AS CHAR(3)) AS RegimenQueAplica
      FROM SAT.vwImpuestosTasaOCuota
     WHERE (pTipoDeImpuesto = 'R' AND Retencion = 1) OR (pTipoDeImpuesto = 'T' AND Traslado = 1)
     ORDER BY Impuesto, ValorMaximo;
END //
DELIMITER ;
