-- El cliente que tiene un RFC (comparado sin guiones; el editor lo guarda con ellos) (042 clsMantClientes.ClientePorRFC; 096 y 049 validan
-- que el RFC no esté ya registrado).
DROP PROCEDURE IF EXISTS sp_ClientePorRFC;
DELIMITER //
CREATE PROCEDURE sp_ClientePorRFC(IN pRFC VARCHAR(20))
BEGIN
    SELECT Cliente, Nombre, RFC FROM AVI023CLI WHERE REPLACE(RFC, '-', '') = REPLACE(pRFC, '-', '');
END //
DELIMITER ;
