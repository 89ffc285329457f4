-- Deshace el CFDI de una venta o de una parcialidad que no se timbró: sus conceptos, sus pagos con sus
-- documentos, impuestos y totales, y su encabezado (042 clsRollBackFactura40.RollBackFactura40PPD;
-- 059 clsFactura40PPD cuando el timbrado falla, 097 ucAbonosYProductos cuando la factura no se generó).
DROP PROCEDURE IF EXISTS sp_RollBackFactura40PPD;
DELIMITER //
CREATE PROCEDURE sp_RollBackFactura40PPD(IN pCredito INT, IN pNumeroDeAbono INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DROP TEMPORARY TABLE IF EXISTS tmpSinTimbre;
    CREATE TEMPORARY TABLE tmpSinTimbre AS
    SELECT IdFacturaE FROM Comprobante40 WHERE IdVentaE = pCredito AND IdAbonoE = pNumeroDeAbono AND UUID IS NULL;
    DELETE FROM Comprobante40DImpuestos WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM Comprobante40D WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM ComplementoPago40Impuestos WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM ComplementoPago40DR WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM ComplementoPago40Totales WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM ComplementoPago40 WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DELETE FROM Comprobante40 WHERE IdFacturaE IN (SELECT IdFacturaE FROM tmpSinTimbre);
    DROP TEMPORARY TABLE tmpSinTimbre;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
