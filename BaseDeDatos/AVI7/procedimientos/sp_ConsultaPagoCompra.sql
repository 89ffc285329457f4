-- Si la compra ya tiene registrada su forma de pago (su cuenta por pagar) (042 clsMantCompras.
-- ConsultaPagoCompra; 057 ucIngresarCompra abre frmFormaDePago si no).
DROP PROCEDURE IF EXISTS sp_ConsultaPagoCompra;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPagoCompra(IN pIdCompraE INT)
BEGIN
    SELECT COUNT(*) AS Pagos FROM AVI016CXP WHERE IdCompraE = pIdCompraE;
END //
DELIMITER ;
