-- El receptor de una factura CFDI 4.0 (042 teldeLin.clsMantCFDI40.RegrabarDatosReceptor40; 059 GenerarCFDI40).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosReceptor40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosReceptor40(IN pIdFacturaE INT, IN pNumero INT, IN pRfc VARCHAR(13), IN pNombre VARCHAR(300),
    IN pCodigoPostal VARCHAR(5), IN pPais VARCHAR(3), IN pNumRegIdTrib VARCHAR(40), IN pRegimenFiscal VARCHAR(3), IN pUsoCFDI VARCHAR(4))
BEGIN
    UPDATE Comprobante40
       SET Receptor_numero = pNumero, Receptor_rfc = pRfc, Receptor_nombre = pNombre, Receptor_codigoPostal = pCodigoPostal,
           Receptor_pais = pPais, Receptor_NumRegIdTrib = pNumRegIdTrib, Receptor_RegimenFiscal = pRegimenFiscal,
           Receptor_UsoCFDI = pUsoCFDI
     WHERE IdFacturaE = pIdFacturaE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
