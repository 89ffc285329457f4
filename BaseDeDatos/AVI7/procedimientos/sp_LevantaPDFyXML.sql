-- Guarda con la factura los nombres y rutas de sus archivos: PDF y XML, y los de su complemento o su
-- acuse de cancelación (127 clsLevantaPDFyXML, de 044 y 009). Un valor vacío deja el que había.
DROP PROCEDURE IF EXISTS sp_LevantaPDFyXML;
DELIMITER //
CREATE PROCEDURE sp_LevantaPDFyXML(IN pIdFacturaE INT, IN pIdAbonoE INT,
                                   IN pNombrePDF VARCHAR(255), IN pArchivoPDF VARCHAR(255), IN pNombreXML VARCHAR(255), IN pArchivoXML VARCHAR(255),
                                   IN pNombreCPDF VARCHAR(255), IN pArchivoCPDF VARCHAR(255), IN pNombreCXML VARCHAR(255), IN pArchivoCXML VARCHAR(255))
BEGIN
    UPDATE Comprobante40
       SET NombrePDF = COALESCE(NULLIF(pNombrePDF, ''), NombrePDF), ArchivoPDF = COALESCE(NULLIF(pArchivoPDF, ''), ArchivoPDF),
           NombreXML = COALESCE(NULLIF(pNombreXML, ''), NombreXML), ArchivoXML = COALESCE(NULLIF(pArchivoXML, ''), ArchivoXML),
           NombreCPDF = COALESCE(NULLIF(pNombreCPDF, ''), NombreCPDF), ArchivoCPDF = COALESCE(NULLIF(pArchivoCPDF, ''), ArchivoCPDF),
           NombreCXML = COALESCE(NULLIF(pNombreCXML, ''), NombreCXML), ArchivoCXML = COALESCE(NULLIF(pArchivoCXML, ''), ArchivoCXML)
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
END //
DELIMITER ;
