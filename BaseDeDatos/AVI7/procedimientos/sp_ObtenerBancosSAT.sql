-- Bancos del SAT (BancosSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_ObtenerBancosSAT;
DELIMITER //
CREATE PROCEDURE sp_ObtenerBancosSAT()
BEGIN
    SELECT Banco, Descripcion, RazonSocial FROM SAT.SATBancos ORDER BY Banco;
END //
DELIMITER ;
