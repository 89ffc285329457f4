-- Agrega una cuenta para depósito al almacén (042 clsMantAlmacenes.GrabarCuentaFinanciera, 094 frmAgregarCuentasFinancieras).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenCuentaFinanciera;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenCuentaFinanciera(IN pAlmacen INT, IN pBanco VARCHAR(10), IN pRFC VARCHAR(13), IN pCuenta VARCHAR(50))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    INSERT INTO AVI002ALMC (Almacen, Banco, RFC, Cuenta) VALUES (pAlmacen, pBanco, pRFC, pCuenta);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
