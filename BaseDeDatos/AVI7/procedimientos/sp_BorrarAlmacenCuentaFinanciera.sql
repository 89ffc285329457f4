-- Quita una cuenta para depósito del almacén (042 clsMantAlmacenes.BorrarCuentaFinanciera).
DROP PROCEDURE IF EXISTS sp_BorrarAlmacenCuentaFinanciera;
DELIMITER //
CREATE PROCEDURE sp_BorrarAlmacenCuentaFinanciera(IN pAlmacen INT, IN pRegistro INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    DELETE FROM AVI002ALMC WHERE Almacen = pAlmacen AND Registro = pRegistro;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
