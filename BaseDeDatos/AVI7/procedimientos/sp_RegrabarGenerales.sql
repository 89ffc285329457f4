-- Graba el correo de salida (servidor, usuario, contraseña y puerto SMTP) en los datos generales de la
-- tienda, su único renglón (Llave 1), que se crea si no está (042 clsALVIVIO.clsMantGenerales.RegrabarGenerales;
-- 094 frmParametrosGenerales, desde el botón de parámetros generales del almacén).
DROP PROCEDURE IF EXISTS sp_RegrabarGenerales;
DELIMITER //
CREATE PROCEDURE sp_RegrabarGenerales(IN pLlave INT, IN pServidorDeCorreoSMTP VARCHAR(100), IN pUsuarioDeCorreoSMTP VARCHAR(100),
                                      IN pPasswordDeCorreoSMTP VARCHAR(100), IN pPuertoDeCorreoSMTP VARCHAR(10))
BEGIN
    IF NOT EXISTS (SELECT 1 FROM Generales) THEN
        INSERT INTO Generales (PermitirSeleccionarAlmacen) VALUES (0);
    END IF;
    UPDATE Generales SET ServidorDeCorreoSMTP = pServidorDeCorreoSMTP, UsuarioDeCorreoSMTP = pUsuarioDeCorreoSMTP,
           PasswordDeCorreoSMTP = pPasswordDeCorreoSMTP, PuertoDeCorreoSMTP = NULLIF(pPuertoDeCorreoSMTP, '');
    SELECT 'OK' AS Resultado, 0 AS `Codigo de error`;
END //
DELIMITER ;
