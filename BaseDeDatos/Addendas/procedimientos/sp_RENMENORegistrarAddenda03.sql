-- El descuento de la addenda Renmeno de una factura (042 clsAddendaRenmeno.DSRegistrarAddenda03).
DROP PROCEDURE IF EXISTS sp_RENMENORegistrarAddenda03;
DELIMITER //
CREATE PROCEDURE sp_RENMENORegistrarAddenda03(IN pFactura INT, IN pSerie VARCHAR(25), IN pTipo VARCHAR(30), IN pDescripcion VARCHAR(100),
    IN pImporte DECIMAL(18, 2))
BEGIN
    REPLACE INTO RENMENOAddendasDescuentos VALUES (pFactura, pSerie, pTipo, pDescripcion, pImporte);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
