-- Las cuentas bancarias de un cliente con el nombre de su banco del SAT (042 clsMantClientes.
-- ConsultaCuentasFinancieras; 096 ucCliente llena su rejilla de cuentas).
DROP PROCEDURE IF EXISTS sp_ConsultaCuentasFinancieras;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCuentasFinancieras(IN pCliente INT)
BEGIN
    SELECT c.Registro, c.Banco, b.Descripcion AS Nombre, c.RFC, c.Cuenta
      FROM AVI023CLIC c LEFT JOIN SAT.SATBancos b ON b.Banco = c.Banco
     WHERE c.Cliente = pCliente
     ORDER BY c.Registro;
END //
DELIMITER ;
