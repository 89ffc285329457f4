-- Un complemento de pagos para su impreso (042 clsMantCFDI40PPD.DSConsultarInformacion40PPD, tabla Factura;
-- 017 frmRptFactura40PPD nombra su PDF con el RFC del emisor, la fecha como la lleva el CFDI, la serie y el folio).
DROP PROCEDURE IF EXISTS sp_ReporteDeFacturacion40PPD;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeFacturacion40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT f.IdFacturaE, f.IdVentaE, f.IdAbonoE, f.Emisor_rfc, f.Emisor_nombre, f.Receptor_numero, f.Receptor_rfc, f.Receptor_nombre,
           f.Version, f.Serie, f.Folio, DATE_FORMAT(f.Fecha, '%Y-%m-%dT%H:%i:%s') AS fecha, f.Moneda, f.Total, f.TipoDeComprobante,
           f.LugarExpedicion, f.UUID, f.FechaTimbrado, f.NoCertificado, f.NoCertificadoSAT, f.Sello, f.SelloSAT, f.CadenaOriginal, f.CodigoQR
      FROM Comprobante40 f
     WHERE f.IdFacturaE = pIdFacturaE AND f.IdAbonoE = pIdAbonoE;
END //
DELIMITER ;
