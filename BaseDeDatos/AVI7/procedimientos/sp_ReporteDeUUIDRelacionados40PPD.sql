-- Los CFDI relacionados de un complemento de pagos para su impreso (042 clsMantCFDI40PPD.
-- DSConsultarInformacion40PPD, tabla Relacionados). 059 no relaciona CFDI en un pago: no devuelve renglones.
DROP PROCEDURE IF EXISTS sp_ReporteDeUUIDRelacionados40PPD;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeUUIDRelacionados40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT f.IdFacturaE, CAST(NULL AS CHAR(2)) AS TipoRelacion, CAST(NULL AS CHAR(36)) AS UUID
      FROM Comprobante40 f WHERE f.IdFacturaE = pIdFacturaE AND FALSE;
END //
DELIMITER ;
