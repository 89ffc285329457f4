-- Graba un subproducto elegido para un renglón de cotización (042 clsMantCotizaciones.GrabarSubProductosCotizacion,
-- desde 056 frmGrabaEnSP); responde Resultado.
DROP PROCEDURE IF EXISTS sp_GrabarSubProductosCotizacion;
DELIMITER //
CREATE PROCEDURE sp_GrabarSubProductosCotizacion(IN pIdCotizacionE INT, IN pIdCotizacionD INT, IN pProducto VARCHAR(30), IN pDescripcion VARCHAR(250),
                                                 IN pCantidad DECIMAL(18,6), IN pCosto DECIMAL(18,6), IN pCostoMN DECIMAL(18,6))
BEGIN
    INSERT INTO CotizacionesDSP (IdCotizacionE, IdCotizacionD, Producto, Descripcion, Cantidad, Costo, CostoMN)
    VALUES (pIdCotizacionE, pIdCotizacionD, pProducto, pDescripcion, pCantidad, pCosto, pCostoMN);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
