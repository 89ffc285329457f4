-- Borra un empleado con sus cuentas bancarias; responde Resultado = 'OK' o 'NOK'
-- (042 clsMantEmpleados.BorrarEmpleado).
DROP PROCEDURE IF EXISTS sp_BorrarEmpleado;
DELIMITER //
CREATE PROCEDURE sp_BorrarEmpleado(IN pEmpleado INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI085EMPC WHERE Empleado = pEmpleado;
    DELETE FROM AVI085EMP WHERE Empleado = pEmpleado;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
