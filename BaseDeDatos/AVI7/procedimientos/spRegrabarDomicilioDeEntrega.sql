-- Registra (o cambia) el domicilio de entrega de una venta; Resultado = 'OK' (042
-- clsMantOpCaja.RegrabarDomicilioDeEntrega; 007 frmDomicilioDeEntrega).
DROP PROCEDURE IF EXISTS spRegrabarDomicilioDeEntrega;
DELIMITER //
CREATE PROCEDURE spRegrabarDomicilioDeEntrega(IN pIdVentaE INT, IN pDomicilio VARCHAR(250), IN pEntreCalles VARCHAR(250),
    IN pColonia VARCHAR(250), IN pMunicipio VARCHAR(250), IN pEstado VARCHAR(250), IN pReferencia VARCHAR(250),
    IN pRecibe VARCHAR(250), IN pTelefono VARCHAR(50), IN pCelular VARCHAR(50), IN pObservaciones VARCHAR(500))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO DomiciliosDeEntrega (IdVentaE, Domicilio, EntreCalles, Colonia, Municipio, Estado, Referencia, Recibe,
                                      Telefono, Celular, Observaciones)
    VALUES (pIdVentaE, pDomicilio, pEntreCalles, pColonia, pMunicipio, pEstado, pReferencia, pRecibe, pTelefono, pCelular,
            pObservaciones);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
