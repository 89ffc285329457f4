-- Las presentaciones por nombre (042 clsMantPresentacion.ConsultaPresentacionesPorNombre ← 004 ucProducto y
-- 031 ucArmaKits, que recargan con ellas la lista de presentaciones y PRE.xml): las columnas de
-- sp_PresentacionesPorNombreParaXML.
DROP PROCEDURE IF EXISTS sp_PresentacionesPorNombre;
DELIMITER //
CREATE PROCEDURE sp_PresentacionesPorNombre()
BEGIN
    SELECT Presentacion, Descripcion, `Permite fracciones` + 0 AS PermiteFracciones,
           `Permitir cambiar cantidad de producto` + 0 AS PermitirCambiarCantidadDeProducto,
           `Permitir cambiar importe del producto` + 0 AS PermitirCambiarImporteDelProducto,
           `Permitir cambiar descripcion del producto` + 0 AS PermitirCambiarDescripcionDelProducto,
           Usuario, `Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI009PRE ORDER BY Descripcion;
END //
DELIMITER ;
