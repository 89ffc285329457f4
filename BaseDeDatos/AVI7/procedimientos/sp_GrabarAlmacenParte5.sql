-- Contraseña de borrado en caja y redes sociales del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte5).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte5;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte5(IN pAlmacen INT, IN pContrasenaParaBorradoEnCaja VARCHAR(50), IN pFacebook VARCHAR(250), IN pInstagram VARCHAR(250), IN pTwitter VARCHAR(250),
    IN pTikTok VARCHAR(250), IN pSnapchat VARCHAR(250), IN pThreads VARCHAR(250), IN pYouTube VARCHAR(250))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET ContrasenaParaBorradoEnCaja = pContrasenaParaBorradoEnCaja, Facebook = pFacebook, Instagram = pInstagram,
           Twitter = pTwitter, TikTok = pTikTok, Snapchat = pSnapchat, Threads = pThreads, Youtube = pYouTube
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
