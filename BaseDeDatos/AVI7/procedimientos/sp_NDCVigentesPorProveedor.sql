-- Notas de crédito de un proveedor con saldo por aplicar (042 clsMantProveedores.NDCVigentesPorProveedor).
DROP PROCEDURE IF EXISTS sp_NDCVigentesPorProveedor;
DELIMITER //
CREATE PROCEDURE sp_NDCVigentesPorProveedor(IN pProveedor INT)
BEGIN
    SELECT IdNDCE, NotaDeCredito, FechaNDC, Proveedor AS Cliente, Moneda, ImporteDevolucion, ImporteDevolucionMN,
           Complemento_UUID
      FROM AVI032NDP
     WHERE Proveedor = pProveedor AND Saldo > 0;
END //
DELIMITER ;
