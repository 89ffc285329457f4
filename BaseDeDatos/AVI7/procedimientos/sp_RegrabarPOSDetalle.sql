-- Graba un renglón del pago de servicios: el servicio, su descripción, cantidad y precio por unidad; su
-- importe en moneda nacional es cantidad por precio por tipo de cambio (042
-- clsMantProductosYServicios.RegrabarPOSDetalle; 056 frmGrabaPOSEnSP).
DROP PROCEDURE IF EXISTS sp_RegrabarPOSDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPOSDetalle(IN pIdPOSE INT, IN pIdPOSD INT, IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(150),
    IN pCantidad DECIMAL(18,4), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pPrecioUnitario DECIMAL(18,4),
    IN pUsuario VARCHAR(30))
BEGIN
    UPDATE PagosPOSD
       SET Codigo = pCodigo, Descripcion = pDescripcion, Cantidad = pCantidad, PrecioUnitario = pPrecioUnitario,
           PrecioFinalMN = pCantidad * pPrecioUnitario * pTipoCambio
     WHERE IdPOSE = pIdPOSE AND IdPOSD = pIdPOSD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
