-- Asigna una addenda a un cliente; responde Resultado (042 clsMantAddendas.AgregarAddendaPorCliente).
DROP PROCEDURE IF EXISTS sp_AgregarAddendaPorCliente;
DELIMITER //
CREATE PROCEDURE sp_AgregarAddendaPorCliente(IN pAddenda INT, IN pCliente INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT IGNORE INTO AVI023CLIA (Cliente, Addenda) VALUES (pCliente, pAddenda);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
