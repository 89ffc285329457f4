-- Lo que los clientes deben al día dado, por las parcialidades de sus calendarios de pago: vencido
-- antes, que vence ese día y que vence después (042 clsMantCXC.ConsultaCobranzaRHF, tabla Resumen;
-- el aviso de adeudos del arranque). Lo abonado a una venta salda sus parcialidades en orden.
DROP PROCEDURE IF EXISTS sp_ObtieneCobranzaRetActFut;
DELIMITER //
CREATE PROCEDURE sp_ObtieneCobranzaRetActFut(IN pFecha DATETIME)
BEGIN
    SELECT IFNULL(SUM(CASE WHEN FechaDePago < DATE(pFecha) THEN Debe END), 0) AS TotalPorPagarRetrasado,
           IFNULL(SUM(CASE WHEN FechaDePago = DATE(pFecha) THEN Debe END), 0) AS TotalAPagarHoy,
           IFNULL(SUM(CASE WHEN FechaDePago > DATE(pFecha) THEN Debe END), 0) AS TotalPorPagarFuturo
      FROM (SELECT k.FechaDePago,
                   GREATEST(0, LEAST(k.Importe,
                       SUM(k.Importe) OVER (PARTITION BY k.IdVentaE ORDER BY k.NumeroDePago)
                       - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = k.IdVentaE AND a.IdAbonoE > 0), 0))) AS Debe
              FROM CalendarioDePagos k
              JOIN VentasE v ON v.IdVentaE = k.IdVentaE
             WHERE v.OperacionCancelada = 0) s;
END //
DELIMITER ;
