-- Las addendas de un cliente (042 clsMantClientes.DSInformacionGeneralCliente, "AddendasXCliente").
DROP PROCEDURE IF EXISTS sp_AddendasCliente;
DELIMITER //
CREATE PROCEDURE sp_AddendasCliente(IN pCliente INT)
BEGIN
    SELECT Cliente, Addenda FROM AVI023CLIA WHERE Cliente = pCliente;
END //
DELIMITER ;
