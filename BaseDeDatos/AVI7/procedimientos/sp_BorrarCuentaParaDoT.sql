-- Borra una cuenta para depósito o transferencia de un proveedor, por su banco y número de cuenta
-- (042 clsMantProveedores.BorrarCuentaParaDoT, 079 frmCuentasParaDoT).
DROP PROCEDURE IF EXISTS sp_BorrarCuentaParaDoT;
DELIMITER //
CREATE PROCEDURE sp_BorrarCuentaParaDoT(IN pProveedor INT, IN pBanco VARCHAR(3), IN pCuenta VARCHAR(30))
BEGIN
    DELETE FROM AVI010PRVC WHERE Proveedor = pProveedor AND Banco = pBanco AND Cuenta = pCuenta;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
