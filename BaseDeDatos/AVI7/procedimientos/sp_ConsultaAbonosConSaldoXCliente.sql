-- Las ventas a crédito de un cliente que aún tienen saldo a una fecha (042 clsMantClientes.
-- DSInformacionGeneralCliente, tabla "Saldos"; la caja 089 suma Saldo y SaldoMN): el cargo de la
-- venta (su pago PPD sin abono) menos lo pagado en sus abonos hasta esa fecha; pIdVentaE distinto
-- de cero la limita a esa venta. DiasVencidos cuenta desde la parcialidad más antigua de su
-- calendario de pagos que vence antes de la fecha y lo abonado aún no cubre (cero si no hay).
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosConSaldoXCliente;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosConSaldoXCliente(IN pCliente INT, IN pFechaDeProceso DATETIME, IN pIdVentaE INT)
BEGIN
    SELECT s.IdVentaE, s.FechaDeVenta, s.Saldo, s.SaldoMN,
           COALESCE(DATEDIFF(pFechaDeProceso, MIN(k.FechaDePago)), 0) AS DiasVencidos
      FROM (SELECT v.IdVentaE, v.FechaDeVenta, p.Monto - COALESCE(a.Pagado, 0) AS Saldo,
                   p.MontoMN - COALESCE(a.PagadoMN, 0) AS SaldoMN, COALESCE(a.PagadoMN, 0) AS PagadoMN
              FROM VentasE v
              JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'
              LEFT JOIN (SELECT IdVentaE, SUM(Pagado) AS Pagado, SUM(PagadoMN) AS PagadoMN
                           FROM Pagos WHERE IdAbonoE > 0 AND FechaPago <= pFechaDeProceso
                          GROUP BY IdVentaE) a ON a.IdVentaE = v.IdVentaE
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0 AND v.FechaDeVenta <= pFechaDeProceso
               AND (pIdVentaE = 0 OR v.IdVentaE = pIdVentaE)) s
      LEFT JOIN (SELECT IdVentaE, FechaDePago, SUM(Importe) OVER (PARTITION BY IdVentaE ORDER BY NumeroDePago) AS Acumulado
                   FROM CalendarioDePagos) k
             ON k.IdVentaE = s.IdVentaE AND k.FechaDePago < DATE(pFechaDeProceso) AND k.Acumulado > s.PagadoMN
     WHERE s.SaldoMN > 0
     GROUP BY s.IdVentaE, s.FechaDeVenta, s.Saldo, s.SaldoMN
     ORDER BY s.FechaDeVenta;
END //
DELIMITER ;
