-- Las ventas a crédito de un cliente que aún tienen saldo a una fecha (042 clsMantClientes.
-- DSInformacionGeneralCliente, tabla "Saldos"; la caja 089 suma Saldo y SaldoMN): el cargo de la
-- venta (su pago PPD sin abono) menos lo pagado en sus abonos hasta esa fecha; pIdVentaE distinto
-- de cero la limita a esa venta. No se guardan plazos: DiasVencidos es cero.
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosConSaldoXCliente;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosConSaldoXCliente(IN pCliente INT, IN pFechaDeProceso DATETIME, IN pIdVentaE INT)
BEGIN
    SELECT IdVentaE, FechaDeVenta, Saldo, SaldoMN, 0 AS DiasVencidos
      FROM (SELECT v.IdVentaE, v.FechaDeVenta,
                   p.Monto - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = v.IdVentaE AND a.IdAbonoE > 0 AND a.FechaPago <= pFechaDeProceso), 0) AS Saldo,
                   p.MontoMN - COALESCE((SELECT SUM(a.PagadoMN) FROM Pagos a WHERE a.IdVentaE = v.IdVentaE AND a.IdAbonoE > 0 AND a.FechaPago <= pFechaDeProceso), 0) AS SaldoMN
              FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0 AND v.FechaDeVenta <= pFechaDeProceso
               AND (pIdVentaE = 0 OR v.IdVentaE = pIdVentaE)) s
     WHERE SaldoMN > 0
     ORDER BY FechaDeVenta;
END //
DELIMITER ;
