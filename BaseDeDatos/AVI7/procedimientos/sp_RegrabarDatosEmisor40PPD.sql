-- El emisor de un complemento de pagos (042 clsMantCFDI40PPD.RegrabarDatosEmisor40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosEmisor40PPD;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosEmisor40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pNumero INT, IN pRfc VARCHAR(13),
    IN pNombre VARCHAR(300), IN pRegimenFiscal VARCHAR(3))
BEGIN
    UPDATE Comprobante40
       SET Emisor_numero = pNumero, Emisor_rfc = pRfc, Emisor_nombre = pNombre, Emisor_RegimenFiscal = pRegimenFiscal
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
