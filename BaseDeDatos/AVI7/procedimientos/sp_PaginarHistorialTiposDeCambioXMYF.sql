-- Una página de los tipos de cambio de una moneda desde una fecha, del más reciente; pPageCount devuelve las páginas (042 clsMantHistoricoMonedas.PaginarTiposDeCambioPorMonedaYFecha).
DROP PROCEDURE IF EXISTS sp_PaginarHistorialTiposDeCambioXMYF;
DELIMITER //
CREATE PROCEDURE sp_PaginarHistorialTiposDeCambioXMYF(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pMoneda VARCHAR(3), IN pFecha DATE)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM HistoricoMonedas WHERE Moneda = pMoneda AND Fecha >= pFecha;
    SELECT Moneda, Fecha, TIMESTAMP(Fecha, IFNULL(Hora, '00:00:00')) AS Hora, ValorDeCompra, ValorDeVenta, ValorPromedio, UsarVC, UsarVV, UsarVP FROM HistoricoMonedas WHERE Moneda = pMoneda AND Fecha >= pFecha
     ORDER BY Fecha DESC, Hora DESC LIMIT vDesde, pPageSize;
END //
DELIMITER ;
