-- Datos generales de la tienda (046 mdlArchivosXML.CrearTablasYArchivosXML, por 042 clsMantGenerales.DSDatosGeneralesYCombosDeProductos);
-- el correo, con los nombres que lee la impresión de notas de crédito (019 frmRptNDC).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosGenerales;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosGenerales()
BEGIN
    SELECT *, ServidorDeCorreoSMTP AS `Servidor de correo SMTP`, UsuarioDeCorreoSMTP AS `Usuario de correo SMTP`,
           PasswordDeCorreoSMTP AS `Password de correo SMTP`, PuertoDeCorreoSMTP AS `Puerto de correo SMTP`
      FROM Generales;
END //
DELIMITER ;
