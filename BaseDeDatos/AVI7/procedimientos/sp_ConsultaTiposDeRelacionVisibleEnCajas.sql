-- Tipos de relación del SAT que se ven en las cajas (TdeRSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaTiposDeRelacionVisibleEnCajas;
DELIMITER //
CREATE PROCEDURE sp_ConsultaTiposDeRelacionVisibleEnCajas()
BEGIN
    SELECT TipoDeRelacion, Descripcion, InicioVigencia, FinVigencia FROM SAT.SATTipoRelacion WHERE VisibleEnCajas = 1 ORDER BY TipoDeRelacion;
END //
DELIMITER ;
