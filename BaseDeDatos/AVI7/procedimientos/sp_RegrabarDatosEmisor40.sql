-- El emisor de una factura CFDI 4.0 (042 teldeLin.clsMantCFDI40.RegrabarDatosEmisor40; 059 GenerarCFDI40).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosEmisor40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosEmisor40(IN pIdFacturaE INT, IN pNumero INT, IN pRfc VARCHAR(13), IN pNombre VARCHAR(300),
    IN pRegimenFiscal VARCHAR(3), IN pFacAtrAdquiriente VARCHAR(10))
BEGIN
    UPDATE Comprobante40
       SET Emisor_numero = pNumero, Emisor_rfc = pRfc, Emisor_nombre = pNombre, Emisor_RegimenFiscal = pRegimenFiscal,
           Emisor_FacAtrAdquiriente = pFacAtrAdquiriente
     WHERE IdFacturaE = pIdFacturaE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
