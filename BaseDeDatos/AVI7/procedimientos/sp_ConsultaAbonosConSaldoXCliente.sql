-- Los documentos con saldo de un cliente a una fecha (042 clsMantClientes.DSInformacionGeneralCliente,
-- tabla "Saldos": Saldo, SaldoMN y DiasVencidos). Las ventas a crédito aún no tienen tabla de saldos:
-- no hay documentos con saldo.
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosConSaldoXCliente;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosConSaldoXCliente(IN pCliente INT, IN pFechaDeProceso DATETIME, IN pIdVentaE INT)
BEGIN
    SELECT CAST(0 AS SIGNED) AS IdVentaE, CAST(0 AS DECIMAL(18,2)) AS Saldo, CAST(0 AS DECIMAL(18,2)) AS SaldoMN,
           CAST(0 AS SIGNED) AS DiasVencidos
      FROM AVI023CLI WHERE 1 = 0;
END //
DELIMITER ;
