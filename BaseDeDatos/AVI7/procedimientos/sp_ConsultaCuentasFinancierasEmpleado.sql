-- Las cuentas bancarias de un empleado con el nombre de su banco del SAT (042 clsMantEmpleados.
-- ConsultaCuentasFinancieras; 063 ucEmpleado llena su rejilla de cuentas).
DROP PROCEDURE IF EXISTS sp_ConsultaCuentasFinancierasEmpleado;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCuentasFinancierasEmpleado(IN pEmpleado INT)
BEGIN
    SELECT c.Registro, c.Banco, b.Descripcion AS Nombre, c.RFC, c.Cuenta
      FROM AVI085EMPC c LEFT JOIN SAT.SATBancos b ON b.Banco = c.Banco
     WHERE c.Empleado = pEmpleado
     ORDER BY c.Registro;
END //
DELIMITER ;
