-- Graba la CLABE y la moneda de una cuenta para depósito o transferencia de un proveedor, por su banco y
-- número de cuenta (042 clsMantProveedores.RegrabarCuentaParaDoT, 079 frmCuentasParaDoT).
DROP PROCEDURE IF EXISTS sp_RegrabarCuentaParaDoT;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCuentaParaDoT(IN pProveedor INT, IN pBanco VARCHAR(3), IN pCuenta VARCHAR(30), IN pClabe VARCHAR(30),
                                          IN pMoneda VARCHAR(3), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    UPDATE AVI010PRVC SET Clabe = pClabe, Moneda = pMoneda, Usuario = pUsuario, FechaDeActualizacion = pFechaDeActualizacion
     WHERE Proveedor = pProveedor AND Banco = pBanco AND Cuenta = pCuenta;
    SELECT IF(EXISTS (SELECT 1 FROM AVI010PRVC WHERE Proveedor = pProveedor AND Banco = pBanco AND Cuenta = pCuenta), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
