-- Listas de precios base (LDPB.xml); con pSoloOpcionesDePrecio = 1, solo las que se ofrecen como opción de precio (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaListasDePreciosBase;
DELIMITER //
CREATE PROCEDURE sp_ConsultaListasDePreciosBase(IN pSoloOpcionesDePrecio INT)
BEGIN
    SELECT Lista, Porcentaje, `Mostrar como opcion de precio` + 0 AS MostrarComoOpcionDePrecio, `Cantidad de producto` AS CantidadDeProducto,
           Descripcion, `Requiere autorizacion` + 0 AS RequiereAutorizacion, Usuario, `Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI014PLP
     WHERE pSoloOpcionesDePrecio = 0 OR `Mostrar como opcion de precio` = 1
     ORDER BY Lista;
END //
DELIMITER ;
