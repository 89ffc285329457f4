-- Crea el encabezado de una cotización con el siguiente número de su almacén y cotizador; responde
-- Resultado, Cotizacion e IdCotizacionE (042 clsMantCotizaciones.GrabarCotizacion, que manda la
-- fecha como texto dd-MM-yyyy HH:mm:ss).
DROP PROCEDURE IF EXISTS sp_GrabarCotizacion;
DELIMITER //
CREATE PROCEDURE sp_GrabarCotizacion(IN pFechaDeCotizacion VARCHAR(30), IN pAlmacen INT, IN pCotizador INT,
                                     IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE vCotizacion BIGINT;
    SELECT COALESCE(MAX(Cotizacion), 0) + 1 INTO vCotizacion
      FROM CotizacionesE WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
    INSERT INTO CotizacionesE (FechaDeCotizacion, Almacen, Cotizador, Cotizacion, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`)
    VALUES (STR_TO_DATE(pFechaDeCotizacion, '%d-%m-%Y %H:%i:%s'), pAlmacen, pCotizador, vCotizacion, pMoneda, pTipoCambio, pUsuario, NOW());
    SELECT 'OK' AS Resultado, vCotizacion AS Cotizacion, LAST_INSERT_ID() AS IdCotizacionE;
END //
DELIMITER ;
