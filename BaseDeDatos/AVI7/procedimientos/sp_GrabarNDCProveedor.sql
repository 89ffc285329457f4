-- Registra una nota de crédito de un proveedor, vigente por todo su valor; responde Resultado =
-- 'OK' y su IdNDCE, o 'NOK' y 0 (042 clsMantNDCProveedor.GrabarNDCProveedor).
DROP PROCEDURE IF EXISTS sp_GrabarNDCProveedor;
DELIMITER //
CREATE PROCEDURE sp_GrabarNDCProveedor(IN pProveedor INT, IN pDescripcion VARCHAR(250), IN pFecha DATETIME, IN pTipoDeDocumento VARCHAR(2),
    IN pSFactura VARCHAR(20), IN pNFactura VARCHAR(20), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pUUID VARCHAR(40), IN pValor DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdNDCE;
    INSERT INTO AVI032NDP (NotaDeCredito, FechaNDC, Proveedor, Moneda, ImporteDevolucion, ImporteDevolucionMN,
                           Complemento_UUID, Saldo, Descripcion, TipoDeDocumento, SFactura, NFactura, TipoCambio,
                           Usuario, FechaActualizacion)
    VALUES (0, pFecha, pProveedor, pMoneda, pValor, pValor * pTipoCambio, pUUID, pValor, pDescripcion,
            pTipoDeDocumento, pSFactura, pNFactura, pTipoCambio, pUsuario, NOW());
    UPDATE AVI032NDP SET NotaDeCredito = IdNDCE WHERE IdNDCE = LAST_INSERT_ID();
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdNDCE;
END //
DELIMITER ;
