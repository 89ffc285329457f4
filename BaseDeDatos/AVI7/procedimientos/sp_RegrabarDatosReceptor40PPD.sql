-- El receptor de un complemento de pagos (042 clsMantCFDI40PPD.RegrabarDatosReceptor40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosReceptor40PPD;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosReceptor40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pNumero INT, IN pRfc VARCHAR(13),
    IN pNombre VARCHAR(300), IN pPais VARCHAR(3), IN pNumRegIdTrib VARCHAR(40), IN pUsoCFDI VARCHAR(4))
BEGIN
    UPDATE Comprobante40
       SET Receptor_numero = pNumero, Receptor_rfc = pRfc, Receptor_nombre = pNombre, Receptor_pais = pPais,
           Receptor_NumRegIdTrib = pNumRegIdTrib, Receptor_UsoCFDI = pUsoCFDI
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
