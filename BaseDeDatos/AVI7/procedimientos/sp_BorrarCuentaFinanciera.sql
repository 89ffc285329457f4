-- Quita una cuenta bancaria de un cliente (042 clsMantClientes.BorrarCuentaFinanciera).
DROP PROCEDURE IF EXISTS sp_BorrarCuentaFinanciera;
DELIMITER //
CREATE PROCEDURE sp_BorrarCuentaFinanciera(IN pCliente INT, IN pRegistro INT)
BEGIN
    DELETE FROM AVI023CLIC WHERE Cliente = pCliente AND Registro = pRegistro;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
