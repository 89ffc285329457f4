-- Presentaciones con los nombres de PRE.xml (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_PresentacionesPorNombreParaXML;
DELIMITER //
CREATE PROCEDURE sp_PresentacionesPorNombreParaXML()
BEGIN
    SELECT Presentacion, Descripcion, `Permite fracciones` + 0 AS PermiteFracciones,
           `Permitir cambiar cantidad de producto` + 0 AS PermitirCambiarCantidadDeProducto,
           `Permitir cambiar importe del producto` + 0 AS PermitirCambiarImporteDelProducto,
           `Permitir cambiar descripcion del producto` + 0 AS PermitirCambiarDescripcionDelProducto,
           Usuario, `Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI009PRE ORDER BY Descripcion;
END //
DELIMITER ;
