-- Cuentas para depósito de un almacén, con el nombre de su banco (042 clsMantAlmacenes.ConsultaCuentasFinancieras).
DROP PROCEDURE IF EXISTS sp_ConsultaAlmacenCuentasFinancieras;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAlmacenCuentasFinancieras(IN pAlmacen INT)
BEGIN
    SELECT c.Registro, c.Banco, IFNULL(b.Descripcion, '') AS Nombre, c.RFC, c.Cuenta
      FROM AVI002ALMC c LEFT JOIN SAT.SATBancos b ON b.Banco = c.Banco
     WHERE c.Almacen = pAlmacen ORDER BY c.Registro;
END //
DELIMITER ;
