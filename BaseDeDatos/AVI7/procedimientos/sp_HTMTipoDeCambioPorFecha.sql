-- El tipo de cambio vigente de cada moneda en una fecha: su último registro hasta ese día (042
-- clsMantHistoricoMonedas.TipoDeCambioPorFecha; 016 lo lista en sus órdenes de compra). Sin ningún
-- registro hasta ese día, la moneda nacional (la predeterminada del SAT) a 1, como
-- sp_TiposDeMonedaPorDescripcionSAT; UsarVC, UsarVV y UsarVP llegan como booleanos.
DROP PROCEDURE IF EXISTS sp_HTMTipoDeCambioPorFecha;
DELIMITER //
CREATE PROCEDURE sp_HTMTipoDeCambioPorFecha(IN pFecha DATETIME)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpTDC;
    CREATE TEMPORARY TABLE tmpTDC (UsarVC BOOLEAN, UsarVV BOOLEAN, UsarVP BOOLEAN)
    SELECT H.Moneda, H.Fecha, TIMESTAMP(H.Fecha, H.Hora) AS Hora, H.ValorDeCompra, H.ValorDeVenta, H.ValorPromedio,
           H.UsarVC, H.UsarVV, H.UsarVP
      FROM HistoricoMonedas H
     WHERE H.Fecha = (SELECT MAX(U.Fecha) FROM HistoricoMonedas U WHERE U.Moneda = H.Moneda AND U.Fecha <= DATE(pFecha));
    INSERT INTO tmpTDC (Moneda, Fecha, Hora, ValorDeCompra, ValorDeVenta, ValorPromedio, UsarVC, UsarVV, UsarVP)
    SELECT M.Moneda, DATE(pFecha), TIMESTAMP(DATE(pFecha)), 1, 1, 1, 1, 0, 0
      FROM SAT.SATMoneda M
     WHERE M.Predeterminado = 1 AND NOT EXISTS (SELECT 1 FROM HistoricoMonedas U WHERE U.Fecha <= DATE(pFecha));
    SELECT Moneda, Fecha, Hora, ValorDeCompra, ValorDeVenta, ValorPromedio, UsarVC, UsarVV, UsarVP FROM tmpTDC ORDER BY Moneda;
    DROP TEMPORARY TABLE tmpTDC;
END //
DELIMITER ;
