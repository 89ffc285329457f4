-- Borra un cliente; responde 'NOK' y lo conserva si ya tiene ventas, 'OK' si no
-- (042 clsMantClientes.BorrarCliente; 096 y 049 avisan que ya tiene relación con otras tablas).
DROP PROCEDURE IF EXISTS sp_BorrarCliente;
DELIMITER //
CREATE PROCEDURE sp_BorrarCliente(IN pCliente INT)
BEGIN
    IF EXISTS (SELECT 1 FROM VentasE WHERE Cliente = pCliente) THEN
        SELECT 'NOK' AS Resultado;
    ELSE
        DELETE FROM AVI023CLIC WHERE Cliente = pCliente;
        DELETE FROM AVI023CLIA WHERE Cliente = pCliente;
        DELETE FROM AVI023CLIP WHERE Cliente = pCliente;
        DELETE FROM AVI023CLI WHERE Cliente = pCliente;
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
