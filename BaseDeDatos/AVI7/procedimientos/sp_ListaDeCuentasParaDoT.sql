-- Las cuentas para depósito o transferencia de un proveedor con el nombre del banco y de la moneda del SAT
-- (042 clsMantProveedores.ListaDeCuentasParaDoT; 079 ucProveedores, rejilla de cuentas).
DROP PROCEDURE IF EXISTS sp_ListaDeCuentasParaDoT;
DELIMITER //
CREATE PROCEDURE sp_ListaDeCuentasParaDoT(IN pProveedor INT)
BEGIN
    SELECT c.Banco, b.Descripcion AS `Nombre Banco`, c.Cuenta AS `Numero de cuenta`, c.Clabe AS `Clabe Bancaria`,
           c.Moneda, m.Descripcion AS `Nombre moneda`
      FROM AVI010PRVC c
      LEFT JOIN SAT.SATBancos b ON b.Banco = c.Banco
      LEFT JOIN SAT.SATMoneda m ON m.Moneda = c.Moneda
     WHERE c.Proveedor = pProveedor
     ORDER BY c.Banco, c.Cuenta;
END //
DELIMITER ;
