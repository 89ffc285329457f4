-- Las parcialidades de una venta a crédito (CalendarioDePagos) con lo pagado en cada una (Pagos con
-- IdAbonoE igual al número de pago) (042 clsMantCXC.ConsultaAbonosXCredito; 077, 103; 009 y 097 leen
-- también cada parcialidad con los nombres de columna de su calendario y la factura de la venta).
DROP PROCEDURE IF EXISTS sp_ConsultaAbonosXCredito;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonosXCredito(IN pIdVentaE INT)
BEGIN
    SELECT c.IdVentaE, c.NumeroDePago AS IdAbonoE, c.FechaDePago AS FechaDeCobro,
           c.Importe AS TotalACobrar, c.Importe * v.TipoCambio AS TotalACobrarMN,
           COALESCE(MAX(p.Monto), 0) AS Monto, COALESCE(MAX(p.MontoMN), 0) AS MontoMN, MIN(p.FechaPago) AS FechaPago,
           COALESCE(SUM(p.Pagado), 0) AS Pagado, COALESCE(SUM(p.PagadoMN), 0) AS PagadoMN,
           GREATEST(COALESCE(SUM(p.Pagado), 0) - COALESCE(MAX(p.Monto), 0), 0) AS Cambio,
           GREATEST(COALESCE(SUM(p.PagadoMN), 0) - COALESCE(MAX(p.MontoMN), 0), 0) AS CambioMN,
           c.NumeroDePago AS NumeroDeAbono, DATE_FORMAT(c.FechaDePago, '%Y-%m-%d') AS `Fecha de cobro`, c.Importe AS `Importe del cobro`,
           DATE_FORMAT(MIN(p.FechaPago), '%Y-%m-%d') AS `Fecha de abono`, DATE_FORMAT(MIN(p.FechaPago), '%H:%i:%s') AS `Hora de abono`,
           COALESCE(SUM(p.Pagado), 0) AS `Importe de abono`, COALESCE(SUM(p.Pagado), 0) AS Abono,
           v.LetraDeFactura AS `Letra de factura`, v.NumeroDeFactura AS Factura
      FROM CalendarioDePagos c
      JOIN VentasE v ON v.IdVentaE = c.IdVentaE
      LEFT JOIN Pagos p ON p.IdVentaE = c.IdVentaE AND p.IdAbonoE = c.NumeroDePago
     WHERE c.IdVentaE = pIdVentaE
     GROUP BY c.IdVentaE, c.NumeroDePago, c.FechaDePago, c.Importe, v.TipoCambio, v.LetraDeFactura, v.NumeroDeFactura
     ORDER BY c.NumeroDePago;
END //
DELIMITER ;
