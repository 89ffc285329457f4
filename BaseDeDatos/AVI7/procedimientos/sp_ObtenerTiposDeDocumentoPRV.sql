-- Tipos de documento de proveedores (TDD.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerTiposDeDocumentoPRV;
DELIMITER //
CREATE PROCEDURE sp_ObtenerTiposDeDocumentoPRV()
BEGIN
    SELECT TipoDeDocumento, Descripcion, MostrarEnCompras = 1 AS MostrarEnCompras,
           PermitirCapturaDirecta = 1 AS PermitirCapturaDirecta, Usuario, FechaDeActualizacion FROM AVI003TDD ORDER BY TipoDeDocumento;
END //
DELIMITER ;
