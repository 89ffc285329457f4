-- La factura vigente (no cancelada) de una venta, la que pagan sus parcialidades (042 clsMantCFDI40PPD.
-- DSConsultarInformacion40PPD, tabla FacturaOrigen).
DROP PROCEDURE IF EXISTS sp_ObtenerIdFacturaEXIdVentaE;
DELIMITER //
CREATE PROCEDURE sp_ObtenerIdFacturaEXIdVentaE(IN pIdVentaE INT)
BEGIN
    SELECT MAX(IdFacturaE) AS IdFacturaE FROM Comprobante40
     WHERE IdVentaE = pIdVentaE AND IdAbonoE = 0 AND COALESCE(NombreCXML, '') NOT LIKE 'RCancelacion%'
    HAVING COUNT(*) > 0;
END //
DELIMITER ;
