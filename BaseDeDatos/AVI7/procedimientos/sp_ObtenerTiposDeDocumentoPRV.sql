-- Tipos de documento de proveedores (TDD.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
-- MostrarEnCompras y PermitirCapturaDirecta llegan como booleanos (los bit de SQL Server), como los
-- lee la caché del día.
DROP PROCEDURE IF EXISTS sp_ObtenerTiposDeDocumentoPRV;
DELIMITER //
CREATE PROCEDURE sp_ObtenerTiposDeDocumentoPRV()
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpTDD;
    CREATE TEMPORARY TABLE tmpTDD (MostrarEnCompras BOOLEAN, PermitirCapturaDirecta BOOLEAN)
    SELECT TipoDeDocumento, Descripcion, MostrarEnCompras = 1 AS MostrarEnCompras,
           PermitirCapturaDirecta = 1 AS PermitirCapturaDirecta, Usuario, FechaDeActualizacion FROM AVI003TDD;
    SELECT TipoDeDocumento, Descripcion, MostrarEnCompras, PermitirCapturaDirecta, Usuario, FechaDeActualizacion
      FROM tmpTDD ORDER BY TipoDeDocumento;
    DROP TEMPORARY TABLE tmpTDD;
END //
DELIMITER ;
