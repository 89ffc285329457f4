-- Graba el pago de una parcialidad (abono) de una venta a crédito con una forma de pago (042
-- clsMantPagos.RegistrarPagoAbono, que la captura de pagos 050 llama por cada forma con que se
-- paga el abono): lo que debía (Monto) y lo que se pagó (Pagado). Intereses, bonificaciones y los
-- datos bancarios del complemento de pago no se guardan aquí.
DROP PROCEDURE IF EXISTS sp_RegistrarPagoAbono;
DELIMITER //
CREATE PROCEDURE sp_RegistrarPagoAbono(IN pIdVentaE INT, IN pIdAbonoE INT, IN pAlmacen INT, IN pCaja INT,
                               IN pFechaPago DATETIME, IN pMetodoDePagoP VARCHAR(3), IN pFormaDePagoP VARCHAR(2),
                               IN pMonedaP VARCHAR(3), IN pTipoCambioP DECIMAL(18,6), IN pMonto DECIMAL(18,2),
                               IN pMontoMN DECIMAL(18,2), IN pPagado DECIMAL(18,2), IN pPagadoMN DECIMAL(18,2),
                               IN pInteres DECIMAL(18,2), IN pInteresMN DECIMAL(18,2), IN pInteresMoratorio DECIMAL(18,2),
                               IN pInteresMoratorioMN DECIMAL(18,2), IN pGastosCobranza DECIMAL(18,2), IN pGastosCobranzaMN DECIMAL(18,2),
                               IN pBonificacionInteres DECIMAL(18,2), IN pBonificacionInteresMN DECIMAL(18,2),
                               IN pBonificacionInteresMoratorio DECIMAL(18,2), IN pBonificacionInteresMoratorioMN DECIMAL(18,2),
                               IN pBonificacionGastosCobranza DECIMAL(18,2), IN pBonificacionGastosCobranzaMN DECIMAL(18,2),
                               IN pNumOperacion VARCHAR(100), IN pRFCEmisorCtaOrd VARCHAR(20), IN pNomBancoOrdExt VARCHAR(300),
                               IN pCtaOrdenante VARCHAR(50), IN pRFCEmisorCtaBen VARCHAR(20), IN pCtaBeneficiario VARCHAR(50),
                               IN pTipoCadPago VARCHAR(10), IN pCertPago TEXT, IN pCadPago TEXT, IN pSelloPago TEXT)
BEGIN
    INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, MetodoDePago, FormaDePagoP, MonedaP, TipoCambioP, Monto, MontoMN, Pagado, PagadoMN, NumOperacion)
    VALUES (pIdVentaE, pIdAbonoE, pAlmacen, pCaja, pFechaPago, pMetodoDePagoP, pFormaDePagoP, pMonedaP, pTipoCambioP, pMonto, pMontoMN, pPagado, pPagadoMN, pNumOperacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPagoE;
END //
DELIMITER ;
