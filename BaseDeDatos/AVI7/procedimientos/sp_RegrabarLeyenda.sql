-- Actualiza el encabezado de una leyenda y quita sus renglones, que el control vuelve a mandar todos
-- por sp_ActualizarDatosLeyenda; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantLeyendas).
DROP PROCEDURE IF EXISTS sp_RegrabarLeyenda;
DELIMITER //
CREATE PROCEDURE sp_RegrabarLeyenda(IN pLeyenda INT, IN pDescripcion VARCHAR(60), IN pTipoDeImpresora CHAR(1),
                                 IN pAnchoDePapel INT, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI021LEY WHERE Leyenda = pLeyenda) THEN
        UPDATE AVI021LEY
           SET Descripcion = pDescripcion, TipoDeImpresora = pTipoDeImpresora, AnchoDePapel = pAnchoDePapel,
               Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Leyenda = pLeyenda;
        DELETE FROM AVI021LEYD WHERE Leyenda = pLeyenda;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
