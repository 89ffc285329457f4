-- Graba cliente, vendedor, comisión y observaciones de una cotización (042 clsMantCotizaciones.
-- RegrabarGeneralesCotizacion); responde Resultado.
DROP PROCEDURE IF EXISTS sp_RegrabarGeneralesCotizacion;
DELIMITER //
CREATE PROCEDURE sp_RegrabarGeneralesCotizacion(IN pIdCotizacionE INT, IN pCliente INT, IN pVendedor INT,
                                                IN pPorcentajeDeComision DECIMAL(18,6), IN pObservaciones VARCHAR(500))
BEGIN
    UPDATE CotizacionesE
       SET Cliente = pCliente, Vendedor = pVendedor, PorcentajeDeComision = pPorcentajeDeComision,
           Observaciones = pObservaciones, `Fecha de actualizacion` = NOW()
     WHERE IdCotizacionE = pIdCotizacionE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
