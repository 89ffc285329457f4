-- Los clientes de un grupo o empresa (042 clsMantClientes.ConsultaClientesPorEmpresa; 049
-- ucGruposOEmpresas los lista bajo el grupo).
DROP PROCEDURE IF EXISTS sp_ClientesPorEmpresa;
DELIMITER //
CREATE PROCEDURE sp_ClientesPorEmpresa(IN pEmpresa INT)
BEGIN
    SELECT Cliente, RFC, Nombre, `Limite de credito` AS LimiteDeCredito, `Lista de precios asignada` AS ListaAsignada
      FROM AVI023CLI
     WHERE Empresa = pEmpresa
     ORDER BY Nombre;
END //
DELIMITER ;
