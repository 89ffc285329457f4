-- Cobra un pago de servicios (042 clsMantPagos.GrabarPagoPOS; 050 ucCapturaDePagosPOS): su encabezado
-- en PagosPOSE toma los servicios capturados y el total cobrado en moneda nacional, que el corte de
-- caja y el detalle de movimientos leen; responde Resultado.
DROP PROCEDURE IF EXISTS sp_GrabarPagoPOS;
DELIMITER //
CREATE PROCEDURE sp_GrabarPagoPOS(IN pIdPOSE INT, IN pAlmacen INT, IN pCaja INT, IN pFechaPago DATETIME,
    IN pMetodoDePago VARCHAR(3), IN pFormaDePago VARCHAR(2), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pMonto DECIMAL(18,2), IN pPagado DECIMAL(18,2))
BEGIN
    UPDATE PagosPOSE e
       SET e.Conceptos = (SELECT COUNT(*) FROM PagosPOSD d WHERE d.IdPOSE = e.IdPOSE AND d.Cantidad > 0),
           e.ValorTotal = pMonto / e.TipoCambio, e.ValorTotalMN = pMonto
     WHERE e.IdPOSE = pIdPOSE AND e.Almacen = pAlmacen AND e.Caja = pCaja;
    SELECT IF(EXISTS (SELECT 1 FROM PagosPOSE WHERE IdPOSE = pIdPOSE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
