-- Un impuesto retenido (R) o trasladado (T) de la addenda Renmeno de una factura (042 clsAddendaRenmeno.DSRegistrarAddenda04).
DROP PROCEDURE IF EXISTS sp_RENMENORegistrarAddenda04;
DELIMITER //
CREATE PROCEDURE sp_RENMENORegistrarAddenda04(IN pFactura INT, IN pSecuencia INT, IN pSerie VARCHAR(25), IN pRetTra CHAR(1), IN pTipo VARCHAR(30),
    IN pTasa DECIMAL(18, 6), IN pImporte DECIMAL(18, 2))
BEGIN
    REPLACE INTO RENMENOAddendasImpuestos VALUES (pFactura, pSecuencia, pSerie, pRetTra, pTipo, pTasa, pImporte);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
