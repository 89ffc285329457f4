-- Estados del SAT (EstadosSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerEstadosSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerEstadosSAT()
BEGIN
    SELECT Pais, Estado, Nombre, InicioVigencia, FinVigencia FROM SAT.SATEstado ORDER BY Pais, Nombre;
END //
DELIMITER ;
