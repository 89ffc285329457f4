-- Guarda con la nota de crédito timbrada los nombres y rutas de su PDF y su XML (127 clsLevantaNDCPDFyXML, de 065
-- EnviarNDCAlServidor; pIdFacturaE es la nota). Un valor vacío deja el que había.
DROP PROCEDURE IF EXISTS sp_LevantaNDCPDFyXML;
DELIMITER //
CREATE PROCEDURE sp_LevantaNDCPDFyXML(IN pIdFacturaE INT, IN pIdAbonoE INT,
                                      IN pNombrePDF VARCHAR(255), IN pArchivoPDF VARCHAR(255), IN pNombreXML VARCHAR(255), IN pArchivoXML VARCHAR(255),
                                      IN pNombreCPDF VARCHAR(255), IN pArchivoCPDF VARCHAR(255), IN pNombreCXML VARCHAR(255), IN pArchivoCXML VARCHAR(255))
BEGIN
    UPDATE NotasDeCreditoE
       SET NombrePDF = COALESCE(NULLIF(pNombrePDF, ''), NombrePDF), ArchivoPDF = COALESCE(NULLIF(pArchivoPDF, ''), ArchivoPDF),
           NombreXML = COALESCE(NULLIF(pNombreXML, ''), NombreXML), ArchivoXML = COALESCE(NULLIF(pArchivoXML, ''), ArchivoXML)
     WHERE IdNDCE = pIdFacturaE;
END //
DELIMITER ;
