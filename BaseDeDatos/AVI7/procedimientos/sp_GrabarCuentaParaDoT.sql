-- Agrega una cuenta para depósito o transferencia de un proveedor (042 clsMantProveedores.
-- GrabarCuentaParaDoT, 079 frmCuentasParaDoT); una cuenta ya registrada del mismo banco responde NOK.
DROP PROCEDURE IF EXISTS sp_GrabarCuentaParaDoT;
DELIMITER //
CREATE PROCEDURE sp_GrabarCuentaParaDoT(IN pProveedor INT, IN pBanco VARCHAR(3), IN pCuenta VARCHAR(30), IN pClabe VARCHAR(30),
                                        IN pMoneda VARCHAR(3), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    INSERT IGNORE INTO AVI010PRVC (Proveedor, Banco, Cuenta, Clabe, Moneda, Usuario, FechaDeActualizacion)
    VALUES (pProveedor, pBanco, pCuenta, pClabe, pMoneda, pUsuario, pFechaDeActualizacion);
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
