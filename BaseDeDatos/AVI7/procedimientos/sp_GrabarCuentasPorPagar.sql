-- Abre la cuenta por pagar de una compra y su calendario: lo que queda tras el anticipo se reparte
-- en CantidadDeAbonos abonos iguales (el último lleva el residuo), el primero un periodo después de
-- APartirDe, como los muestra 057 frmFormaDePago (los días del periodo se leen en PeriodosDeTiempo);
-- un pago en una sola exhibición (sin abonos) no lleva calendario (042 clsMantCXP.GrabarCuentaPorPagar).
DROP PROCEDURE IF EXISTS sp_GrabarCuentasPorPagar;
DELIMITER //
CREATE PROCEDURE sp_GrabarCuentasPorPagar(IN pIdCompraE INT, IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6),
    IN pAnticipo DECIMAL(18,6), IN pCantidadDeAbonos INT, IN pPeriodoDeTiempo INT, IN pAPartirDe DATETIME,
    IN pTotalAPagar DECIMAL(18,6))
BEGIN
    DECLARE vAbono INT DEFAULT 1;
    DECLARE vImporte DECIMAL(18,6);
    DECLARE vDias INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    SELECT COALESCE(MAX(EquivalenciaEnDias), 0) INTO vDias FROM PeriodosDeTiempo WHERE Periodo = pPeriodoDeTiempo;
    START TRANSACTION;
    INSERT INTO AVI016CXP (IdCompraE, Moneda, TipoCambio, Anticipo, CantidadDeAbonos, PeriodoDeTiempo, APartirDe, TotalAPagar)
    VALUES (pIdCompraE, pMoneda, pTipoCambio, pAnticipo, pCantidadDeAbonos, pPeriodoDeTiempo, IFNULL(pAPartirDe, NOW()), pTotalAPagar);
    SET vImporte = ROUND((pTotalAPagar - pAnticipo) / NULLIF(pCantidadDeAbonos, 0), 2);
    WHILE vAbono <= pCantidadDeAbonos DO
        INSERT INTO AVI016CPG (IdCompraE, IdAbonoE, FechaProgramada, TotalAPagar)
        VALUES (pIdCompraE, vAbono,
                DATE_ADD(DATE(IFNULL(pAPartirDe, NOW())), INTERVAL vDias * vAbono DAY),
                IF(vAbono = pCantidadDeAbonos, pTotalAPagar - pAnticipo - vImporte * (pCantidadDeAbonos - 1), vImporte));
        SET vAbono = vAbono + 1;
    END WHILE;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
