-- Rutas, llave y certificado del CSD, régimen fiscal y cliente genérico del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte9).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte9;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte9(IN pAlmacen INT, IN pRutaDeUtilerias VARCHAR(250), IN pRutaDePDF VARCHAR(250), IN pRutaDeXML VARCHAR(250), IN pRutaDeLOGS VARCHAR(250),
    IN pNombreKey VARCHAR(250), IN pArchivoKey LONGBLOB, IN pNoCertificado VARCHAR(20), IN pNombreCer VARCHAR(250), IN pArchivoCer LONGBLOB,
    IN pRegimenFiscal VARCHAR(250), IN pClaveRegimenFiscal INT, IN pClienteGenerico INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET RutaDeUtilerias = pRutaDeUtilerias, RutaDePDF = pRutaDePDF, RutaDeXML = pRutaDeXML, RutaDeLOGS = pRutaDeLOGS,
           NombreKey = pNombreKey, ArchivoKey = pArchivoKey, NoCertificado = pNoCertificado, NombreCer = pNombreCer, ArchivoCer = pArchivoCer,
           RegimenFiscal = pRegimenFiscal, ClaveRegimenFiscal = pClaveRegimenFiscal, ClienteGenerico = pClienteGenerico
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
