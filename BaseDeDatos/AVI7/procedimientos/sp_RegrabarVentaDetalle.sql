-- Graba descripción, cantidad, moneda y precio de un renglón de venta; el importe es cantidad por
-- precio menos su descuento (042 clsMantOpCaja.RegrabarVentaDetalle). Si va sobre pedido, lo graba la
-- caja (056 frmGrabaEnSP, clsAVI7N); la versión clsALVIVIO (010) lo manda en falso.
DROP PROCEDURE IF EXISTS sp_RegrabarVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegrabarVentaDetalle(IN pIdVentaE INT, IN pIdVentaD INT, IN pDescripcion VARCHAR(250),
                                         IN pCantidad DECIMAL(18,4), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
                                         IN pPrecioUnitario DECIMAL(18,4), IN pPrecioUnitarioMN DECIMAL(18,4),
                                         IN pPorcentajeDescuento DECIMAL(9,4), IN pListaDePrecios INT, IN pNumeroDeSerie VARCHAR(60), IN pProductoSobrePedido BOOLEAN,
                                         IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    UPDATE VentasD
       SET Descripcion = pDescripcion, Cantidad = pCantidad, Moneda = pMoneda, TipoCambio = pTipoCambio,
           Precio = pPrecioUnitario, PrecioMN = pPrecioUnitarioMN, PorcentajeDeDescuento = pPorcentajeDescuento,
           Importe = pCantidad * pPrecioUnitario * (1 - pPorcentajeDescuento / 100),
           ImporteMN = pCantidad * pPrecioUnitarioMN * (1 - pPorcentajeDescuento / 100),
           ListaDePrecios = pListaDePrecios, NumeroDeSerie = pNumeroDeSerie, ProductoSobrePedido = pProductoSobrePedido, IdCompraE = pIdCompraE, IdCompraD = pIdCompraD
     WHERE IdVentaE = pIdVentaE AND IdVentaD = pIdVentaD;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
