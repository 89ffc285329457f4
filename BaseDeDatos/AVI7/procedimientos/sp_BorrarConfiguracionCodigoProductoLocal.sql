-- Borra una estructura del generador de códigos; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantEstructuras.BorrarConfiguracionEstructuraDeCodigo).
DROP PROCEDURE IF EXISTS sp_BorrarConfiguracionCodigoProductoLocal;
DELIMITER //
CREATE PROCEDURE sp_BorrarConfiguracionCodigoProductoLocal(IN pId INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI015CNF WHERE Id = pId;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
