-- Métodos de pago del SAT (MdePSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_MetodoDePagoSAT;
DELIMITER //
CREATE PROCEDURE sp_MetodoDePagoSAT()
BEGIN
    SELECT MetodoDePago, Descripcion FROM SAT.SATMetodoDePago ORDER BY MetodoDePago;
END //
DELIMITER ;
