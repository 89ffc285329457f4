-- Meses del SAT (MesesSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerMesesSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerMesesSAT()
BEGIN
    SELECT Meses, Descripcion FROM SAT.SATMeses ORDER BY Meses;
END //
DELIMITER ;
