-- El concepto de un complemento de pagos (el único, "Pago") en los conceptos de las facturas (042
-- clsMantCFDI40PPD.GrabarDatosConcepto40PPD; 059 GenerarCFDI40PPD). Los datos a cuenta de terceros, la
-- cuenta predial y los totales de impuestos llegan vacíos en un pago y no se guardan.
DROP PROCEDURE IF EXISTS sp_GrabarDatosConcepto40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosConcepto40PPD(IN pIdFacturaE INT, IN pIdFacturaD INT, IN pClaveProdServ VARCHAR(8),
    IN pNoIdentificacion VARCHAR(100), IN pCantidad DECIMAL(18,6), IN pClaveUnidad VARCHAR(3), IN pUnidad VARCHAR(20),
    IN pDescripcion VARCHAR(1000), IN pValorUnitario DECIMAL(18,6), IN pImporte DECIMAL(18,6), IN pDescuento DECIMAL(18,6),
    IN pCuentaPredial VARCHAR(150), IN pImpuestosRetenidos DECIMAL(18,6), IN pImpuestosTrasladados DECIMAL(18,6), IN pObjetoImp VARCHAR(2),
    IN pRfcACuentaTerceros VARCHAR(13), IN pNombreACuentaTerceros VARCHAR(300), IN pRegimenFiscalACuentaTerceros VARCHAR(3),
    IN pDomicilioFiscalACuentaTerceros VARCHAR(5))
BEGIN
    INSERT INTO Comprobante40D (IdFacturaE, Secuencia, ClaveProdServ, NoIdentificacion, Cantidad, ClaveUnidad, Unidad, Descripcion,
                                ValorUnitario, Importe, Descuento, ObjetoImp)
    VALUES (pIdFacturaE, pIdFacturaD, pClaveProdServ, pNoIdentificacion, pCantidad, pClaveUnidad, pUnidad, pDescripcion,
            pValorUnitario, pImporte, IFNULL(pDescuento, 0), pObjetoImp);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
