-- Registra el tipo de cambio de una moneda en una fecha y hora (uno por día: el de la fecha se reemplaza); Resultado = 'OK' (042 clsMantHistoricoMonedas.GrabarTipoDeCambio).
DROP PROCEDURE IF EXISTS sp_GrabarTipoDeCambioXFYH;
DELIMITER //
CREATE PROCEDURE sp_GrabarTipoDeCambioXFYH(IN pMoneda VARCHAR(3), IN pFecha DATETIME, IN pHora DATETIME, IN pValorCompra DECIMAL(18,6), IN pValorVenta DECIMAL(18,6),
    IN pUsarVC BOOLEAN, IN pUsarVV BOOLEAN, IN pUsarVP BOOLEAN)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO HistoricoMonedas (Moneda, Fecha, Hora, ValorDeCompra, ValorDeVenta, ValorPromedio, UsarVC, UsarVV, UsarVP)
    VALUES (pMoneda, DATE(pFecha), TIME(pHora), pValorCompra, pValorVenta, (pValorCompra + pValorVenta) / 2, pUsarVC, pUsarVV, pUsarVP);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
