-- Quita las addendas de un cliente antes de grabar las marcadas (042 clsMantAddendas).
DROP PROCEDURE IF EXISTS sp_EliminarAddendasPorCliente;
DELIMITER //
CREATE PROCEDURE sp_EliminarAddendasPorCliente(IN pCliente INT)
BEGIN
    DELETE FROM AVI023CLIA WHERE Cliente = pCliente;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
