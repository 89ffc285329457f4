-- El último tipo de cambio registrado de una moneda (042 clsMantHistoricoMonedas.TipoDeCambioPorMoneda).
DROP PROCEDURE IF EXISTS sp_HTMTipoDeCambioPorMoneda;
DELIMITER //
CREATE PROCEDURE sp_HTMTipoDeCambioPorMoneda(IN pMoneda VARCHAR(3))
BEGIN
    SELECT Moneda, Fecha, TIMESTAMP(Fecha, IFNULL(Hora, '00:00:00')) AS Hora, ValorDeCompra, ValorDeVenta, ValorPromedio, UsarVC, UsarVV, UsarVP FROM HistoricoMonedas WHERE Moneda = pMoneda ORDER BY Fecha DESC, Hora DESC LIMIT 1;
END //
DELIMITER ;
