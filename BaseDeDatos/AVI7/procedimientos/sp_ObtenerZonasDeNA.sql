-- Zonas de las naves (ZNA.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerZonasDeNA;
DELIMITER //
CREATE PROCEDURE sp_ObtenerZonasDeNA()
BEGIN
    SELECT Almacen, IdNave, IdZona, Descripcion, Activo + 0 AS Activo FROM AVI002ZNA ORDER BY Almacen, IdNave, IdZona;
END //
DELIMITER ;
