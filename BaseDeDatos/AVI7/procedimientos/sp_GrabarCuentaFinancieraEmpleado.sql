-- Agrega una cuenta bancaria a un empleado con el registro siguiente; responde Resultado
-- (042 clsMantEmpleados.GrabarCuentaFinanciera; 063 frmAgregarCuentasFinancieras).
DROP PROCEDURE IF EXISTS sp_GrabarCuentaFinancieraEmpleado;
DELIMITER //
CREATE PROCEDURE sp_GrabarCuentaFinancieraEmpleado(IN pEmpleado INT, IN pBanco VARCHAR(5), IN pRFC VARCHAR(20), IN pCuenta VARCHAR(50))
BEGIN
    DECLARE vRegistro INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Registro;
    SELECT COALESCE(MAX(Registro), 0) + 1 INTO vRegistro FROM AVI085EMPC WHERE Empleado = pEmpleado;
    INSERT INTO AVI085EMPC (Empleado, Registro, Banco, RFC, Cuenta) VALUES (pEmpleado, vRegistro, pBanco, pRFC, pCuenta);
    SELECT 'OK' AS Resultado, vRegistro AS Registro;
END //
DELIMITER ;
