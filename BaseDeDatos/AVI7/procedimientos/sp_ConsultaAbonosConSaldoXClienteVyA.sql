-- La parcialidad pIdAbonoE de la venta a crédito pIdVentaE del cliente, con lo que aún debe a la
-- fecha (042 clsMantCXC.DSConsultaInformacionBaseXClienteCXCVyA, tabla AbonosCXC; 009 la entrega a
-- la captura de pagos 050 como el abono a pagar). Lo abonado salda las parcialidades en orden, como
-- en sp_ObtieneMatrizDeCXC; intereses, gastos y bonificaciones no se registran: salen en cero.
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosConSaldoXClienteVyA;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosConSaldoXClienteVyA(IN pCliente INT, IN pFechaDeProceso DATETIME, IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT s.IdVentaE, s.NumeroDePago AS IdAbonoE, DATE_FORMAT(s.FechaDePago, '%Y-%m-%d') AS FechaDeCobro,
           s.Importe AS TotalACobrar, s.Importe * s.TipoCambio AS TotalACobrarMN, s.Moneda AS MonedaVenta, s.TipoCambio,
           GREATEST(0, DATEDIFF(pFechaDeProceso, s.FechaDePago)) AS DiasVencidos,
           s.Importe AS Abono, s.Importe * s.TipoCambio AS AbonoMN,
           0 AS Interes, 0 AS InteresMN, 0 AS InteresMoratorio, 0 AS InteresMoratorioMN, 0 AS GastosCobranza, 0 AS GastosCobranzaMN,
           0 AS BonificacionI, 0 AS BonificacionIMN, 0 AS BonificacionIM, 0 AS BonificacionIMMN, 0 AS BonificacionGC, 0 AS BonificacionGCMN,
           s.Debe AS Saldo, s.Debe * s.TipoCambio AS SaldoMN, '' AS VersionFactura
      FROM (SELECT k.IdVentaE, k.NumeroDePago, k.FechaDePago, k.Importe, v.Moneda, v.TipoCambio,
                   GREATEST(0, LEAST(k.Importe, SUM(k.Importe) OVER (PARTITION BY k.IdVentaE ORDER BY k.NumeroDePago)
                       - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = k.IdVentaE AND a.IdAbonoE > 0), 0))) AS Debe
              FROM CalendarioDePagos k
              JOIN VentasE v ON v.IdVentaE = k.IdVentaE
             WHERE k.IdVentaE = pIdVentaE AND v.Cliente = pCliente) s
     WHERE s.NumeroDePago = pIdAbonoE AND s.Debe > 0;
END //
DELIMITER ;
