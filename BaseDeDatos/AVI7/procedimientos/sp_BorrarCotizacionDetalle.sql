-- Quita un renglón de la cotización en curso con sus impuestos y subproductos (042 clsMantCotizaciones.
-- BorrarCotizacionDetalle; 056 ucCotizador al borrar un producto o al modificarlo); responde Resultado.
DROP PROCEDURE IF EXISTS sp_BorrarCotizacionDetalle;
DELIMITER //
CREATE PROCEDURE sp_BorrarCotizacionDetalle(IN pIdCotizacionE INT, IN pIdCotizacionD INT)
BEGIN
    DELETE FROM CotizacionesDImpuestos WHERE IdCotizacionE = pIdCotizacionE AND IdCotizacionD = pIdCotizacionD;
    DELETE FROM CotizacionesDSP WHERE IdCotizacionE = pIdCotizacionE AND IdCotizacionD = pIdCotizacionD;
    DELETE FROM CotizacionesD WHERE IdCotizacionE = pIdCotizacionE AND IdCotizacionD = pIdCotizacionD;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
