-- Datos generales de la tienda (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosGenerales;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosGenerales()
BEGIN
    SELECT * FROM Generales;
END //
DELIMITER ;
