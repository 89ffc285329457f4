-- Agrega una cuenta bancaria a un cliente con el registro siguiente; responde Resultado
-- (042 clsMantClientes.GrabarCuentaFinanciera; 096 frmAgregarCuentasFinancieras).
DROP PROCEDURE IF EXISTS sp_GrabarCuentaFinanciera;
DELIMITER //
CREATE PROCEDURE sp_GrabarCuentaFinanciera(IN pCliente INT, IN pBanco VARCHAR(5), IN pRFC VARCHAR(20), IN pCuenta VARCHAR(50))
BEGIN
    DECLARE vRegistro INT;
    SELECT COALESCE(MAX(Registro), 0) + 1 INTO vRegistro FROM AVI023CLIC WHERE Cliente = pCliente;
    INSERT INTO AVI023CLIC (Cliente, Registro, Banco, RFC, Cuenta) VALUES (pCliente, vRegistro, pBanco, pRFC, pCuenta);
    SELECT 'OK' AS Resultado, vRegistro AS Registro;
END //
DELIMITER ;
