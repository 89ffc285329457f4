-- Regraba el encabezado de una compra capturada con lo que se modificó en pantalla (documento,
-- fechas, totales, descuento, flete); responde Resultado = 'OK' (042 clsMantCompras.ModificarCompra;
-- 057 ucCompraIndividual, Modificar de ucCompras).
DROP PROCEDURE IF EXISTS sp_ActualizarCompraEncabezado;
DELIMITER //
CREATE PROCEDURE sp_ActualizarCompraEncabezado(IN pIdCompraE INT, IN pAlmacen INT, IN pProveedor INT,
    IN pTipoDeDocumento VARCHAR(2), IN pViaXML BIT, IN pFecha DATETIME, IN pSFactura VARCHAR(25), IN pNFactura VARCHAR(40),
    IN pRemision VARCHAR(40), IN pOrdenDeCompra VARCHAR(40), IN pFechaPedido DATETIME, IN pFechaSurtido DATETIME,
    IN pTotalPedido DECIMAL(18,6), IN pTotalSurtido DECIMAL(18,6), IN pFechaFactura DATETIME,
    IN pPorcDescuento DECIMAL(18,6), IN pFlete DECIMAL(18,6), IN pUUID VARCHAR(36), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI014COM
       SET Almacen = pAlmacen, Proveedor = pProveedor, TipoDeDocumento = pTipoDeDocumento, ViaXML = pViaXML,
           Fecha = pFecha, SFactura = pSFactura, NFactura = pNFactura, Remision = pRemision,
           OrdenDeCompra = pOrdenDeCompra, FechaPedido = pFechaPedido, FechaSurtido = pFechaSurtido,
           TotalPedido = pTotalPedido, TotalSurtido = pTotalSurtido, FechaFactura = pFechaFactura,
           PorcentajeDescuento = pPorcDescuento, Flete = pFlete, UUID = pUUID, Usuario = pUsuario,
           `Fecha de actualizacion` = NOW()
     WHERE IdCompraE = pIdCompraE;
    SELECT IF(EXISTS (SELECT 1 FROM AVI014COM WHERE IdCompraE = pIdCompraE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
