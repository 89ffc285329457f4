-- Quita los impuestos de un renglón de la cotización en curso antes de volverlo a grabar con otra lista de
-- precios (042 clsMantCotizaciones.BorrarImpuestosCotizacionPorProducto; 056 ucCotizador); responde Resultado.
DROP PROCEDURE IF EXISTS sp_BorrarImpuestosCotizacionPorProducto;
DELIMITER //
CREATE PROCEDURE sp_BorrarImpuestosCotizacionPorProducto(IN pIdCotizacionE INT, IN pIdCotizacionD INT)
BEGIN
    DELETE FROM CotizacionesDImpuestos WHERE IdCotizacionE = pIdCotizacionE AND IdCotizacionD = pIdCotizacionD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
