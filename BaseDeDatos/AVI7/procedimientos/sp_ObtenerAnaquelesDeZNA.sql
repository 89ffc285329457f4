-- Anaqueles de las zonas (ANA.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerAnaquelesDeZNA;
DELIMITER //
CREATE PROCEDURE sp_ObtenerAnaquelesDeZNA()
BEGIN
    SELECT Almacen, IdNave, IdZona, IdAnaquel, Descripcion, StockMinimo, StockMaximo, Activo + 0 AS Activo FROM AVI002ANA ORDER BY Almacen, IdNave, IdZona, IdAnaquel;
END //
DELIMITER ;
