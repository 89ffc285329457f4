-- Quita los precios asignados de un cliente antes de grabar los de la rejilla (042 clsMantPreciosPC).
DROP PROCEDURE IF EXISTS sp_EliminarPreciosAsignadosPorCliente;
DELIMITER //
CREATE PROCEDURE sp_EliminarPreciosAsignadosPorCliente(IN pCliente INT)
BEGIN
    DELETE FROM AVI023CLIP WHERE Cliente = pCliente;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
