-- Un concepto de una factura CFDI 4.0 (042 teldeLin.clsMantCFDI40.GrabarDatosConcepto40; 059 GenerarCFDI40).
DROP PROCEDURE IF EXISTS sp_GrabarDatosConcepto40;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosConcepto40(IN pIdFacturaE INT, IN pSecuencia INT, IN pClaveProdServ VARCHAR(8), IN pNoIdentificacion VARCHAR(100),
    IN pCantidad DECIMAL(18,6), IN pClaveUnidad VARCHAR(3), IN pUnidad VARCHAR(20), IN pDescripcion VARCHAR(1000),
    IN pValorUnitario DECIMAL(18,6), IN pImporte DECIMAL(18,6), IN pDescuento DECIMAL(18,6), IN pObjetoImp VARCHAR(2))
BEGIN
    INSERT INTO Comprobante40D (IdFacturaE, Secuencia, ClaveProdServ, NoIdentificacion, Cantidad, ClaveUnidad, Unidad, Descripcion,
                                ValorUnitario, Importe, Descuento, ObjetoImp)
    VALUES (pIdFacturaE, pSecuencia, pClaveProdServ, pNoIdentificacion, pCantidad, pClaveUnidad, pUnidad, pDescripcion,
            pValorUnitario, pImporte, pDescuento, pObjetoImp);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
