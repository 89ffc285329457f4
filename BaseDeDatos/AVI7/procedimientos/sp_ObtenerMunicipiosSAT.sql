-- Municipios del SAT (MunicipiosSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerMunicipiosSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerMunicipiosSAT()
BEGIN
    SELECT Pais, Estado, Municipio, Descripcion, InicioVigencia, FinVigencia FROM SAT.SATMunicipio ORDER BY Pais, Estado, Descripcion;
END //
DELIMITER ;
