-- Da de alta una política de devolución, vigente (042 clsMantPoliticas.GrabarPoliticaE ← 002 ucPolitica
-- GrabarRegistro, que lee Resultado = 'OK' y el IdPoliticaE asignado).
DROP PROCEDURE IF EXISTS sp_GrabarPoliticaE;
DELIMITER //
CREATE PROCEDURE sp_GrabarPoliticaE(IN pDescripcion VARCHAR(100))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdPoliticaE;
    INSERT INTO AVI026PDD (Descripcion, Fecha, Vigente) VALUES (pDescripcion, NOW(), 1);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPoliticaE;
END //
DELIMITER ;
