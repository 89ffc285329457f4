-- Registra el encabezado de compra de un kit armado (031 ucArmaKits, por 042 clsMantCompras.
-- RegistrarCompraEncabezadoKit, que pasa en orden el tipo 'K', la fecha de creación y la del kit);
-- un kit no tiene proveedor. Responde Resultado = 'OK' y su IdCompraE.
DROP PROCEDURE IF EXISTS sp_RegistrarCompraEncabezadoKit;
DELIMITER //
CREATE PROCEDURE sp_RegistrarCompraEncabezadoKit(IN pAlmacen INT, IN pTipoDeDocumento VARCHAR(2), IN pViaXML BIT,
    IN pFecha DATETIME, IN pSFactura VARCHAR(25), IN pNFactura VARCHAR(40), IN pRemision VARCHAR(40),
    IN pOrdenDeCompra VARCHAR(40), IN pFechaPedido VARCHAR(40), IN pFechaSurtido DATETIME, IN pTotalPedido DECIMAL(18,6),
    IN pTotalSurtido DECIMAL(18,6), IN pFechaFactura DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdCompraE;
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, ViaXML, Fecha, FechaSurtido, TotalPedido, TotalSurtido)
    VALUES (pAlmacen, 0, pTipoDeDocumento, pViaXML, IFNULL(pFechaSurtido, pFecha), pFechaSurtido, pTotalPedido, pTotalSurtido);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdCompraE;
END //
DELIMITER ;
