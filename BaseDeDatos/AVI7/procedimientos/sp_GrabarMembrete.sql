-- Agrega el encabezado de un membrete; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0.
-- Sus renglones llegan después por sp_ActualizarDatosMembrete (042 clsMantMembretes).
DROP PROCEDURE IF EXISTS sp_GrabarMembrete;
DELIMITER //
CREATE PROCEDURE sp_GrabarMembrete(IN pDescripcion VARCHAR(60), IN pTipoDeImpresora CHAR(1), IN pAnchoDePapel INT,
                               IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI020MEM (Descripcion, TipoDeImpresora, AnchoDePapel, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pTipoDeImpresora, pAnchoDePapel, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
