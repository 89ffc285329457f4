-- Actualiza el encabezado de un membrete y quita sus renglones, que el control vuelve a mandar todos
-- por sp_ActualizarDatosMembrete; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantMembretes).
DROP PROCEDURE IF EXISTS sp_RegrabarMembrete;
DELIMITER //
CREATE PROCEDURE sp_RegrabarMembrete(IN pMembrete INT, IN pDescripcion VARCHAR(60), IN pTipoDeImpresora CHAR(1),
                                 IN pAnchoDePapel INT, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI020MEM WHERE Membrete = pMembrete) THEN
        UPDATE AVI020MEM
           SET Descripcion = pDescripcion, TipoDeImpresora = pTipoDeImpresora, AnchoDePapel = pAnchoDePapel,
               Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Membrete = pMembrete;
        DELETE FROM AVI020MEMD WHERE Membrete = pMembrete;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
