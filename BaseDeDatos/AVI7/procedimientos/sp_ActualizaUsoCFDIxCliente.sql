-- Guarda el uso del CFDI que se eligió al facturar como el del cliente (042
-- clsMantClientes.ActualizaUsoCFDIxCliente; 056 ucCaja y 097 ucAbonosYProductos, antes de facturar);
-- Resultado = 'OK' o 'NOK'.
DROP PROCEDURE IF EXISTS sp_ActualizaUsoCFDIxCliente;
DELIMITER //
CREATE PROCEDURE sp_ActualizaUsoCFDIxCliente(IN pCliente INT, IN pUsoCFDI VARCHAR(4))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI023CLI SET UsoCFDI = pUsoCFDI WHERE Cliente = pCliente;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
