-- Almacenes por número (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_AlmacenesPorNumero;
DELIMITER //
CREATE PROCEDURE sp_AlmacenesPorNumero()
BEGIN
    SELECT Almacen, Nombre FROM AVI002ALM ORDER BY Almacen;
END //
DELIMITER ;
