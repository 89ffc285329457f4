-- Registra el encabezado de una compra; responde Resultado = 'OK' y su IdCompraE
-- (042 clsMantCompras.RegistrarCompraEncabezado).
DROP PROCEDURE IF EXISTS sp_RegistrarCompraEncabezado;
DELIMITER //
CREATE PROCEDURE sp_RegistrarCompraEncabezado(IN pAlmacen INT, IN pProveedor INT, IN pTipoDeDocumento VARCHAR(2),
    IN pViaXML BIT, IN pFecha DATETIME, IN pSFactura VARCHAR(25), IN pNFactura VARCHAR(40), IN pRemision VARCHAR(40),
    IN pOrdenDeCompra VARCHAR(40), IN pFechaPedido DATETIME, IN pFechaSurtido DATETIME, IN pTotalPedido DECIMAL(18,6),
    IN pTotalSurtido DECIMAL(18,6), IN pFechaFactura DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdCompraE;
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, ViaXML, Fecha, SFactura, NFactura, Remision,
                           OrdenDeCompra, FechaPedido, FechaSurtido, TotalPedido, TotalSurtido, FechaFactura)
    VALUES (pAlmacen, pProveedor, pTipoDeDocumento, pViaXML, pFecha, pSFactura, pNFactura, pRemision,
            pOrdenDeCompra, pFechaPedido, pFechaSurtido, pTotalPedido, pTotalSurtido, pFechaFactura);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdCompraE;
END //
DELIMITER ;
