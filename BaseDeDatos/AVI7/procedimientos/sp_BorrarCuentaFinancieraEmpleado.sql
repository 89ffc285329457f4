-- Quita una cuenta bancaria de un empleado (042 clsMantEmpleados.BorrarCuentaFinanciera; 063 ucEmpleado).
DROP PROCEDURE IF EXISTS sp_BorrarCuentaFinancieraEmpleado;
DELIMITER //
CREATE PROCEDURE sp_BorrarCuentaFinancieraEmpleado(IN pEmpleado INT, IN pRegistro INT)
BEGIN
    DELETE FROM AVI085EMPC WHERE Empleado = pEmpleado AND Registro = pRegistro;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
