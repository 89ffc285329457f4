-- Agrega el encabezado de una leyenda; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0.
-- Sus renglones llegan después por sp_ActualizarDatosLeyenda (042 clsMantLeyendas).
DROP PROCEDURE IF EXISTS sp_GrabarLeyenda;
DELIMITER //
CREATE PROCEDURE sp_GrabarLeyenda(IN pDescripcion VARCHAR(60), IN pTipoDeImpresora CHAR(1), IN pAnchoDePapel INT,
                               IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI021LEY (Descripcion, TipoDeImpresora, AnchoDePapel, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pTipoDeImpresora, pAnchoDePapel, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
