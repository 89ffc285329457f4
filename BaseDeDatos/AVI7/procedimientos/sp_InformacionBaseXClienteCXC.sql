-- El límite de crédito de un cliente y lo que le queda disponible: el límite menos el saldo de sus
-- ventas a crédito (042 clsMantClientes.DSInformacionGeneralCliente, tabla "Disponible"; la caja
-- 089 avisa con ellos).
DROP PROCEDURE IF EXISTS sp_InformacionBaseXClienteCXC;
DELIMITER //
CREATE PROCEDURE sp_InformacionBaseXClienteCXC(IN pCliente INT)
BEGIN
    SELECT c.Cliente, c.`Limite de credito` AS LimiteDeCredito,
           c.`Limite de credito` - COALESCE((SELECT SUM(p.MontoMN) FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE
                                              WHERE v.Cliente = c.Cliente AND v.OperacionCancelada = 0
                                                AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'), 0)
                                   + COALESCE((SELECT SUM(p.PagadoMN) FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE
                                              WHERE v.Cliente = c.Cliente AND v.OperacionCancelada = 0 AND p.IdAbonoE > 0), 0) AS Disponible
      FROM AVI023CLI c
     WHERE c.Cliente = pCliente;
END //
DELIMITER ;
