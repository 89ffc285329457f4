-- Graba una forma de pago de una venta (IdAbonoE 0) o de un abono (042 clsMantPagos.GrabarPago,
-- que 050's captura de pagos llama por cada forma de pago); los datos bancarios del complemento
-- de pago no se guardan aquí.
DROP PROCEDURE IF EXISTS sp_GrabarPago;
DELIMITER //
CREATE PROCEDURE sp_GrabarPago(IN pIdVentaE INT, IN pIdAbonoE INT, IN pAlmacen INT, IN pCaja INT,
                               IN pFechaPago DATETIME, IN pMetodoDePago VARCHAR(3), IN pFormaDePagoP VARCHAR(2),
                               IN pMonedaP VARCHAR(3), IN pTipoCambioP DECIMAL(18,6), IN pMonto DECIMAL(18,2),
                               IN pMontoMN DECIMAL(18,2), IN pPagado DECIMAL(18,2), IN pPagadoMN DECIMAL(18,2),
                               IN pNumOperacion VARCHAR(100), IN pRFCEmisorCtaOrd VARCHAR(20), IN pNomBancoOrdExt VARCHAR(300),
                               IN pCtaOrdenante VARCHAR(50), IN pRFCEmisorCtaBen VARCHAR(20), IN pCtaBeneficiario VARCHAR(50),
                               IN pTipoCadPago VARCHAR(10), IN pCertPago TEXT, IN pCadPago TEXT, IN pSelloPago TEXT)
BEGIN
    INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, MetodoDePago, FormaDePagoP, MonedaP, TipoCambioP, Monto, MontoMN, Pagado, PagadoMN, NumOperacion)
    VALUES (pIdVentaE, pIdAbonoE, pAlmacen, pCaja, pFechaPago, pMetodoDePago, pFormaDePagoP, pMonedaP, pTipoCambioP, pMonto, pMontoMN, pPagado, pPagadoMN, pNumOperacion);
    UPDATE VentasE SET MetodoDePago = COALESCE(pMetodoDePago, MetodoDePago), FormaDePago = COALESCE(FormaDePago, CAST(pFormaDePagoP AS UNSIGNED))
     WHERE IdVentaE = pIdVentaE AND pIdAbonoE = 0;
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPagoE;
END //
DELIMITER ;
