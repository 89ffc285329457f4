-- Agrega un grupo; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantGrupos.GrabarGrupo).
DROP PROCEDURE IF EXISTS sp_GrabarGrupo;
DELIMITER //
CREATE PROCEDURE sp_GrabarGrupo(IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI090GRU (Descripcion, Usuario, `Fecha de actualizacion`) VALUES (pDescripcion, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
