-- Los impuestos de los renglones de una cotización, como 056 ucCotizador los devuelve a su grid
-- de impuestos al recuperarla (042 clsMantCotizaciones.ImpuestosCotizacion).
DROP PROCEDURE IF EXISTS sp_ImpuestosPorCotizacion;
DELIMITER //
CREATE PROCEDURE sp_ImpuestosPorCotizacion(IN pIdCotizacionE INT)
BEGIN
    SELECT IdCotizacionD AS IdDetalle, TipoDeImpuesto AS `Tipo de impuesto`, Impuesto, Tasa, ClaveImpuesto, Porcentaje, Importe
      FROM CotizacionesDImpuestos
     WHERE IdCotizacionE = pIdCotizacionE
     ORDER BY IdCotizacionD;
END //
DELIMITER ;
