-- Guarda con la nota de crédito de un proveedor el PDF (y el XML) que se le adjuntó al capturarla
-- (042 clsMantNDCProveedor.RegistrarPDFyXML; 032 ucNotaDeCreditoP, botón del PDF); Resultado = 'OK', o
-- 'NOK' con su "Codigo de error".
DROP PROCEDURE IF EXISTS sp_GrabarNDCProveedorPDF_XML;
DELIMITER //
CREATE PROCEDURE sp_GrabarNDCProveedorPDF_XML(IN pProveedor INT, IN pIdNDCE INT, IN pNombrePDF VARCHAR(250), IN pArchivoPDF LONGBLOB,
                                              IN pNombreXML VARCHAR(250), IN pArchivoXML LONGBLOB)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 'ERR.SQL' AS `Codigo de error`;
    UPDATE AVI032NDP
       SET NombrePDF = pNombrePDF, ArchivoPDF = pArchivoPDF, NombreXML = pNombreXML, ArchivoXML = pArchivoXML
     WHERE IdNDCE = pIdNDCE AND Proveedor = pProveedor;
    IF ROW_COUNT() > 0 OR EXISTS (SELECT 1 FROM AVI032NDP WHERE IdNDCE = pIdNDCE AND Proveedor = pProveedor) THEN
        SELECT 'OK' AS Resultado, '' AS `Codigo de error`;
    ELSE
        SELECT 'NOK' AS Resultado, 'ERR.NDC' AS `Codigo de error`;
    END IF;
END //
DELIMITER ;
