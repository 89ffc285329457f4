-- Borra una caja de un almacén; Resultado = 'OK', o 'NOK' con el "Codigo de error" de registro
-- relacionado que 040 ucCajas reconoce (042 clsCajas.BorrarCaja).
DROP PROCEDURE IF EXISTS sp_BorrarCaja;
DELIMITER //
CREATE PROCEDURE sp_BorrarCaja(IN pAlmacen INT, IN pCaja INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, -2147217900 AS `Codigo de error`;
    DELETE FROM AVI022CAJ WHERE Almacen = pAlmacen AND Caja = pCaja;
    SELECT 'OK' AS Resultado, 0 AS `Codigo de error`;
END //
DELIMITER ;
