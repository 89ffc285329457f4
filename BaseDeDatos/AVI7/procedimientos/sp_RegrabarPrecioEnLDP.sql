-- El precio de venta del producto de una partida de compra en una lista (042
-- clsMantListasDePrecios.RegrabarPrecioEnLDP; 076 frmWProductosJALRENOR, desde 095).
DROP PROCEDURE IF EXISTS sp_RegrabarPrecioEnLDP;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPrecioEnLDP(IN pIdCompraE INT, IN pIdCompraD INT, IN pLista INT, IN pPrecioDeVenta DECIMAL(18,6),
                                        IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pDescuento DECIMAL(18,6),
                                        IN pHastaAgotarExistencias BIT, IN pVigenciaDesde DATETIME, IN pVigenciaHasta DATETIME,
                                        IN pValorEnPuntos DECIMAL(18,6), IN pCantidadInicial DECIMAL(18,6),
                                        IN pCantidadFinal DECIMAL(18,6), IN pFechaDeActualizacion DATETIME)
BEGIN
    INSERT INTO AVI015PLP (Producto, Lista, Precio)
    SELECT Producto, pLista, pPrecioDeVenta FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD
    ON DUPLICATE KEY UPDATE Precio = pPrecioDeVenta;
    SELECT IF(ROW_COUNT() >= 0 AND EXISTS (SELECT 1 FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD),
              'OK', 'NOK') AS Resultado, '' AS `Codigo de error`;
END //
DELIMITER ;
