-- El tipo de cambio vigente de cada moneda en una fecha: su último registro hasta ese día (042
-- clsMantHistoricoMonedas.TipoDeCambioPorFecha; 016 lo lista en sus órdenes de compra).
DROP PROCEDURE IF EXISTS sp_HTMTipoDeCambioPorFecha;
DELIMITER //
CREATE PROCEDURE sp_HTMTipoDeCambioPorFecha(IN pFecha DATETIME)
BEGIN
    SELECT H.Moneda, H.Fecha, TIMESTAMP(H.Fecha, H.Hora) AS Hora, H.ValorDeCompra, H.ValorDeVenta, H.ValorPromedio,
           H.UsarVC, H.UsarVV, H.UsarVP
      FROM HistoricoMonedas H
     WHERE H.Fecha = (SELECT MAX(U.Fecha) FROM HistoricoMonedas U WHERE U.Moneda = H.Moneda AND U.Fecha <= DATE(pFecha))
     ORDER BY H.Moneda;
END //
DELIMITER ;
