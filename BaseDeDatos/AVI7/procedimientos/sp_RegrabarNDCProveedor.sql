-- Cambia una nota de crédito de un proveedor aún no aplicada a una compra; Resultado = 'OK' o
-- 'NOK' (042 clsMantNDCProveedor.RegrabarNDCProveedor).
DROP PROCEDURE IF EXISTS sp_RegrabarNDCProveedor;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNDCProveedor(IN pProveedor INT, IN pIdNDC INT, IN pDescripcion VARCHAR(250), IN pFecha DATETIME, IN pTipoDeDocumento VARCHAR(2),
    IN pSFactura VARCHAR(20), IN pNFactura VARCHAR(20), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pUUID VARCHAR(40), IN pValor DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI032NDP WHERE IdNDCE = pIdNDC AND Proveedor = pProveedor AND IdCompraE IS NULL) THEN
        UPDATE AVI032NDP
           SET FechaNDC = pFecha, Moneda = pMoneda, ImporteDevolucion = pValor, ImporteDevolucionMN = pValor * pTipoCambio,
               Complemento_UUID = pUUID, Saldo = pValor, Descripcion = pDescripcion, TipoDeDocumento = pTipoDeDocumento,
               SFactura = pSFactura, NFactura = pNFactura, TipoCambio = pTipoCambio, Usuario = pUsuario,
               FechaActualizacion = NOW()
         WHERE IdNDCE = pIdNDC;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
