-- Notas de crédito de un proveedor con saldo por aplicar, con lo que les queda (042
-- clsMantProveedores.NDCVigentesPorProveedor; 050 la captura de abonos las ofrece al pagar).
DROP PROCEDURE IF EXISTS sp_NDCVigentesPorProveedor;
DELIMITER //
CREATE PROCEDURE sp_NDCVigentesPorProveedor(IN pProveedor INT)
BEGIN
    SELECT IdNDCE, NotaDeCredito, FechaNDC, Proveedor AS Cliente, Moneda, TipoCambio, Saldo AS ImporteDevolucion,
           Saldo * TipoCambio AS ImporteDevolucionMN, Complemento_UUID
      FROM AVI032NDP
     WHERE Proveedor = pProveedor AND Saldo > 0;
END //
DELIMITER ;
