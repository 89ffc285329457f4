-- Tasas o cuotas de impuestos del SAT, retenidos (pTipoDeImpuesto R, ImpRetSAT.xml) o trasladados (T, ImpTraSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML; el porcentaje entero, el valor mínimo de una tasa fija en 0 (095 lo lee como número) y el objeto de impuesto como indicador, como los lee LeerXMLyLlenarDataSet; las rejillas de 057 leen también el objeto de impuesto y el régimen al que aplica, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosImpuestos;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosImpuestos(IN pTipoDeImpuesto VARCHAR(1))
BEGIN
    SELECT Impuesto, CAST(Porcentaje AS SIGNED) AS Porcentaje, Descripcion, RangoOFijo, IFNULL(ValorMinimo, 0) AS ValorMinimo, ValorMaximo, Factor, LocalOFederal,
           Traslado | Retencion AS ObjetoImp, CAST(NULL AS CHAR(3)) AS RegimenQueAplica
      FROM SAT.vwImpuestosTasaOCuota
     WHERE (pTipoDeImpuesto = 'R' AND Retencion = 1) OR (pTipoDeImpuesto = 'T' AND Traslado = 1)
     ORDER BY Impuesto, ValorMaximo;
END //
DELIMITER ;
