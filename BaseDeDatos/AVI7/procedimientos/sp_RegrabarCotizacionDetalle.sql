-- Graba descripción, cantidad, moneda y precio de un renglón de cotización; el importe es cantidad
-- por precio menos su descuento (042 clsMantCotizaciones.RegrabarCotizacionDetalle).
DROP PROCEDURE IF EXISTS sp_RegrabarCotizacionDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCotizacionDetalle(IN pIdCotizacionE INT, IN pIdCotizacionD INT, IN pDescripcion VARCHAR(250),
                                              IN pCantidad DECIMAL(18,4), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
                                              IN pPrecioUnitario DECIMAL(18,4), IN pPrecioUnitarioMN DECIMAL(18,4),
                                              IN pPorcentajeDeDescuento DECIMAL(9,4), IN pListaDePrecios INT, IN pNumeroDeSerie VARCHAR(60),
                                              IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    UPDATE CotizacionesD
       SET Descripcion = pDescripcion, Cantidad = pCantidad, Moneda = pMoneda, TipoCambio = pTipoCambio,
           Precio = pPrecioUnitario, PrecioMN = pPrecioUnitarioMN, PorcentajeDeDescuento = pPorcentajeDeDescuento,
           Importe = pCantidad * pPrecioUnitario * (1 - pPorcentajeDeDescuento / 100),
           ImporteMN = pCantidad * pPrecioUnitarioMN * (1 - pPorcentajeDeDescuento / 100),
           ListaDePrecios = pListaDePrecios, NumeroDeSerie = pNumeroDeSerie, IdCompraE = pIdCompraE, IdCompraD = pIdCompraD
     WHERE IdCotizacionE = pIdCotizacionE AND IdCotizacionD = pIdCotizacionD;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
