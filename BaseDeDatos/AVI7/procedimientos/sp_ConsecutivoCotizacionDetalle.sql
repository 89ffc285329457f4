-- Agrega un producto como renglón de la cotización; responde Resultado e IdDetalle (042
-- clsMantCotizaciones.ConsecutivoCotizacionDetalle; 070 ObtenerConsecutivoDetalleDeCotizacion).
DROP PROCEDURE IF EXISTS sp_ConsecutivoCotizacionDetalle;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoCotizacionDetalle(IN pIdCotizacionE INT, IN pProducto VARCHAR(30))
BEGIN
    INSERT INTO CotizacionesD (IdCotizacionE, Producto, Descripcion) VALUES (pIdCotizacionE, pProducto, pProducto);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdDetalle;
END //
DELIMITER ;
