-- Usos del CFDI del SAT (UsoCFDISAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaUsoCFDI;
DELIMITER //
CREATE PROCEDURE sp_ConsultaUsoCFDI()
BEGIN
    SELECT UsoCFDI, Descripcion, PersonaFisica + 0 AS PersonaFisica, PersonaMoral + 0 AS PersonaMoral, InicioVigencia, FinVigencia,
           RegimenFiscalReceptor, Predeterminado + 0 AS Predeterminado
      FROM SAT.SATUsoCFDI ORDER BY UsoCFDI;
END //
DELIMITER ;
