-- Registra lo pagado a un abono de una cuenta por pagar con una forma de pago y lo suma al abono;
-- lo pagado con una nota de crédito del proveedor baja su saldo (042 clsMantPagos.GrabarPagoAProveedor).
DROP PROCEDURE IF EXISTS sp_GrabarPagoAProveedor;
DELIMITER //
CREATE PROCEDURE sp_GrabarPagoAProveedor(IN pIdCompraE INT, IN pIdAbonoE INT, IN pAlmacen INT, IN pFechaPago DATETIME,
    IN pMetodoDePago VARCHAR(3), IN pFormaDePago VARCHAR(2), IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pMonto DECIMAL(18,6), IN pPagado DECIMAL(18,6), IN pPagadoMN DECIMAL(18,6), IN pNumOperacion VARCHAR(100),
    IN pRFCEmisorCtaOrd VARCHAR(20), IN pNomBancoOrdExt VARCHAR(300), IN pCtaOrdenante VARCHAR(50),
    IN pRFCEmisorCtaBen VARCHAR(20), IN pCtaBeneficiario VARCHAR(50), IN pTipoCadPago VARCHAR(2),
    IN pCertPago TEXT, IN pCadPago TEXT, IN pSelloPago TEXT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    INSERT INTO AVI016PAG (IdCompraE, IdAbonoE, Almacen, FechaPago, MetodoDePago, FormaDePago, Moneda, TipoCambio,
                           Monto, Pagado, PagadoMN, NumOperacion)
    VALUES (pIdCompraE, pIdAbonoE, pAlmacen, pFechaPago, pMetodoDePago, pFormaDePago, pMoneda, pTipoCambio,
            pMonto, pPagado, pPagadoMN, pNumOperacion);
    UPDATE AVI016CPG SET ImporteDelPago = ImporteDelPago + pPagado, FechaPago = pFechaPago, FormaDePago = pFormaDePago
     WHERE IdCompraE = pIdCompraE AND IdAbonoE = pIdAbonoE;
    -- Paid with a supplier's credit note (NDC and its IdNDCE as the operation): its balance drops.
    UPDATE AVI032NDP SET Saldo = Saldo - pPagadoMN / TipoCambio WHERE CONCAT('NDC', IdNDCE) = pNumOperacion;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
