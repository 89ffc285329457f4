-- Las parcialidades de las ventas a crédito de un cliente que aún deben a un día (042 clsMantClientes.
-- DSInformacionGeneralCliente, tabla "Saldos", cuyos Saldo y SaldoMN suma la caja 089; 042 clsMantCXC.
-- DSConsultaInformacionBaseXClienteCXC, tabla "AbonosCXC", que 056 ucCajaAbonos muestra y cobra);
-- pIdVentaE distinto de cero la limita a esa venta. Lo abonado hasta ese día salda las parcialidades
-- de su calendario de pagos en orden, como en sp_ConsultaAbonosConSaldoXClienteVyA; DiasVencidos cuenta
-- desde la fecha de pago de cada una. Una venta a crédito sin calendario es una sola parcialidad, la 1,
-- por lo que aún debe, sin días vencidos. Intereses, gastos y bonificaciones no se registran: salen en cero.
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosConSaldoXCliente;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosConSaldoXCliente(IN pCliente INT, IN pFechaDeProceso DATETIME, IN pIdVentaE INT)
BEGIN
    SELECT s.IdVentaE, s.FechaDeVenta, s.IdAbonoE, DATE_FORMAT(s.FechaDeCobro, '%Y-%m-%d') AS FechaDeCobro,
           s.Importe AS TotalACobrar, s.Importe * s.TipoCambio AS TotalACobrarMN, s.Moneda AS MonedaVenta, s.TipoCambio,
           s.DiasVencidos, s.Importe AS Abono, s.Importe * s.TipoCambio AS AbonoMN,
           0 AS Interes, 0 AS InteresMN, 0 AS InteresMoratorio, 0 AS InteresMoratorioMN, 0 AS GastosCobranza, 0 AS GastosCobranzaMN,
           0 AS BonificacionI, 0 AS BonificacionIMN, 0 AS BonificacionIM, 0 AS BonificacionIMMN, 0 AS BonificacionGC, 0 AS BonificacionGCMN,
           s.Debe AS Saldo, s.Debe * s.TipoCambio AS SaldoMN, '' AS VersionFactura
      FROM (SELECT v.IdVentaE, v.FechaDeVenta, k.NumeroDePago AS IdAbonoE, k.FechaDePago AS FechaDeCobro, k.Importe,
                   v.Moneda, v.TipoCambio, GREATEST(0, DATEDIFF(pFechaDeProceso, k.FechaDePago)) AS DiasVencidos,
                   GREATEST(0, LEAST(k.Importe, SUM(k.Importe) OVER (PARTITION BY k.IdVentaE ORDER BY k.NumeroDePago)
                       - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = k.IdVentaE AND a.IdAbonoE > 0
                                      AND DATE(a.FechaPago) <= DATE(pFechaDeProceso)), 0))) AS Debe
              FROM CalendarioDePagos k
              JOIN VentasE v ON v.IdVentaE = k.IdVentaE
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0 AND DATE(v.FechaDeVenta) <= DATE(pFechaDeProceso)
               AND (pIdVentaE = 0 OR v.IdVentaE = pIdVentaE)
            UNION ALL
            SELECT v.IdVentaE, v.FechaDeVenta, 1, v.FechaDeVenta, p.Monto, v.Moneda, v.TipoCambio, 0,
                   p.Monto - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = v.IdVentaE AND a.IdAbonoE > 0
                                          AND DATE(a.FechaPago) <= DATE(pFechaDeProceso)), 0)
              FROM VentasE v
              JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0 AND DATE(v.FechaDeVenta) <= DATE(pFechaDeProceso)
               AND (pIdVentaE = 0 OR v.IdVentaE = pIdVentaE)
               AND NOT EXISTS (SELECT 1 FROM CalendarioDePagos k WHERE k.IdVentaE = v.IdVentaE)) s
     WHERE s.Debe > 0
     ORDER BY s.FechaDeVenta, s.IdVentaE, s.IdAbonoE;
END //
DELIMITER ;
