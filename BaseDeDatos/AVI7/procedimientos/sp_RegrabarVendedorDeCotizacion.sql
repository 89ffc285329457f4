-- Graba el vendedor y su comisión de una cotización (042 clsMantCotizaciones.RegrabarVendedorDeCotizacion); responde Resultado.
DROP PROCEDURE IF EXISTS sp_RegrabarVendedorDeCotizacion;
DELIMITER //
CREATE PROCEDURE sp_RegrabarVendedorDeCotizacion(IN pIdCotizacionE INT, IN pVendedor INT, IN pPorcentajeDeComision DECIMAL(18,6))
BEGIN
    UPDATE CotizacionesE SET Vendedor = NULLIF(pVendedor, 0), PorcentajeDeComision = pPorcentajeDeComision, `Fecha de actualizacion` = NOW()
     WHERE IdCotizacionE = pIdCotizacionE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
