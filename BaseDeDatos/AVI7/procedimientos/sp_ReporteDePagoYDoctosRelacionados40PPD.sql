-- Los pagos de un complemento de pagos con sus documentos relacionados, para su impreso (042
-- clsMantCFDI40PPD.DSConsultarInformacion40PPD, tabla PagYDocRel).
DROP PROCEDURE IF EXISTS sp_ReporteDePagoYDoctosRelacionados40PPD;
DELIMITER //
CREATE PROCEDURE sp_ReporteDePagoYDoctosRelacionados40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT p.IdPagoE, DATE_FORMAT(p.FechaPago, '%Y-%m-%dT%H:%i:%s') AS FechaPago, p.FormaDePagoP, p.MonedaP, p.TipoCambioP, p.Monto,
           p.NumOperacion, d.IdDocumento, d.Serie, d.Folio, d.MonedaDR, d.EquivalenciaDR, d.IdAbonoE AS NumParcialidad,
           d.ImpSaldoAnt, d.ImpPagado, d.ImpSaldoInsoluto, d.ObjetoImpDR
      FROM ComplementoPago40 p
      LEFT JOIN ComplementoPago40DR d ON d.IdPagoE = p.IdPagoE
     WHERE p.IdFacturaE = pIdFacturaE AND p.IdAbonoE = pIdAbonoE
     ORDER BY p.IdPagoE;
END //
DELIMITER ;
