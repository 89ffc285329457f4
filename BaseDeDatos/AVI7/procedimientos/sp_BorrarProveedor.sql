-- Borra un proveedor; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantProveedores.BorrarProveedor).
DROP PROCEDURE IF EXISTS sp_BorrarProveedor;
DELIMITER //
CREATE PROCEDURE sp_BorrarProveedor(IN pProveedor INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI010PRV WHERE Proveedor = pProveedor) THEN
        DELETE FROM AVI010PRV WHERE Proveedor = pProveedor;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
