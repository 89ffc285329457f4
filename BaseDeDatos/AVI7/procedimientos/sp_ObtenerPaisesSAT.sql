-- Países del SAT (PaisesSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerPaisesSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerPaisesSAT()
BEGIN
    SELECT Pais, Descripcion, FormatoCodigoPostal, Predeterminado + 0 AS Predeterminado, Visible + 0 AS Visible FROM SAT.SATPais ORDER BY Descripcion;
END //
DELIMITER ;
