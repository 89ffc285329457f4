-- Borra un cliente; responde Resultado = 'OK' (042 clsMantClientes.BorrarCliente).
DROP PROCEDURE IF EXISTS sp_BorrarCliente;
DELIMITER //
CREATE PROCEDURE sp_BorrarCliente(IN pCliente INT)
BEGIN
    DELETE FROM AVI023CLI WHERE Cliente = pCliente;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
