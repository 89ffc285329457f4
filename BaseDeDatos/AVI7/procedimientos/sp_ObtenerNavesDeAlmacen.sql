-- Naves de los almacenes (NAV.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerNavesDeAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ObtenerNavesDeAlmacen()
BEGIN
    SELECT Almacen, IdNave, Descripcion, Ubicacion, Activo + 0 AS Activo FROM AVI002NAV ORDER BY Almacen, IdNave;
END //
DELIMITER ;
