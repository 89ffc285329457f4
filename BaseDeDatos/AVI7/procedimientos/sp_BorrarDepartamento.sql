-- Borra un departamento; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa (042 clsMantDepartamentos).
DROP PROCEDURE IF EXISTS sp_BorrarDepartamento;
DELIMITER //
CREATE PROCEDURE sp_BorrarDepartamento(IN pDepartamento INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI007DEP WHERE Departamento = pDepartamento) THEN
        DELETE FROM AVI007DEP WHERE Departamento = pDepartamento;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
