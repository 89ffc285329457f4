-- Borra una familia del departamento; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla la usa
-- (042 clsMantFamilias.BorrarFamilias).
DROP PROCEDURE IF EXISTS sp_BorrarFamilia;
DELIMITER //
CREATE PROCEDURE sp_BorrarFamilia(IN pDepartamento INT, IN pFamilia INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI008FAM WHERE Departamento = pDepartamento AND Familia = pFamilia) THEN
        DELETE FROM AVI008FAM WHERE Departamento = pDepartamento AND Familia = pFamilia;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
