-- Formas de pago del SAT (FdePSAT.xml) (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos).
DROP PROCEDURE IF EXISTS sp_FormaDePagoSAT;
DELIMITER //
CREATE PROCEDURE sp_FormaDePagoSAT()
BEGIN
    SELECT FormaDePago, Descripcion, InicioVigencia, FinVigencia, Seleccionable, Bancarizado,
           PatronCuentaOrdenante, PatronCuentaBeneficiaria FROM SAT.SATFormaDePago ORDER BY FormaDePago;
END //
DELIMITER ;
