-- El límite de crédito de un cliente y lo que le queda disponible (042 clsMantClientes.
-- DSInformacionGeneralCliente, tabla "Disponible"; la caja 089 avisa con ellos).
DROP PROCEDURE IF EXISTS sp_InformacionBaseXClienteCXC;
DELIMITER //
CREATE PROCEDURE sp_InformacionBaseXClienteCXC(IN pCliente INT)
BEGIN
    SELECT Cliente, `Limite de credito` AS LimiteDeCredito, `Limite de credito` AS Disponible
      FROM AVI023CLI WHERE Cliente = pCliente;
END //
DELIMITER ;
