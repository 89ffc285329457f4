-- Una venta a crédito (042 clsALVIVIO.clsMantCXC.GrabaCuentasPorCobrar, que 050's captura de pagos llama
-- con el método PPD): la venta queda con su método y forma de pago (pFormaDePago trae el método, PPD;
-- pMetodoDePago la forma, 99), lo que queda del importe de la venta (sus renglones ya llevan sus impuestos,
-- como la caja los muestra) tras el anticipo va a crédito como su pago de venta (Pagos,
-- IdAbonoE 0, PPD, lo que leen el saldo y el disponible del cliente) y se reparte en el calendario de
-- pagos en pCantidadDeAbonos parcialidades iguales (la última lleva el residuo), la primera un periodo
-- después de pAPartirDe, como las muestra la captura; el periodo se lee en PeriodosDeTiempo.
DROP PROCEDURE IF EXISTS sp_GrabarCuentasPorCobrar;
DELIMITER //
CREATE PROCEDURE sp_GrabarCuentasPorCobrar(IN pIdVentaE INT, IN pCodigoDeEstado INT, IN pFormaDePago VARCHAR(3),
    IN pMetodoDePago VARCHAR(2), IN pAnticipo DECIMAL(18,6), IN pAnticipoMN DECIMAL(18,6), IN pCvePagoAp VARCHAR(2),
    IN pCantidadDeAbonos INT, IN pPeriodoDeTiempo INT, IN pAPartirDe DATETIME)
BEGIN
    DECLARE vAbono INT DEFAULT 1;
    DECLARE vDias INT;
    DECLARE vCredito DECIMAL(18,2);
    DECLARE vImporte DECIMAL(18,2);
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    SELECT COALESCE(SUM(d.Importe), 0) - pAnticipo
      INTO vCredito FROM VentasD d WHERE d.IdVentaE = pIdVentaE;
    SELECT COALESCE(MAX(EquivalenciaEnDias), 0) INTO vDias FROM PeriodosDeTiempo WHERE Periodo = pPeriodoDeTiempo;
    START TRANSACTION;
    UPDATE VentasE SET MetodoDePago = pFormaDePago, FormaDePago = CAST(pMetodoDePago AS UNSIGNED) WHERE IdVentaE = pIdVentaE;
    INSERT INTO Pagos (IdVentaE, IdAbonoE, Almacen, Caja, FechaPago, MetodoDePago, FormaDePagoP, MonedaP, TipoCambioP, Monto, MontoMN)
    SELECT IdVentaE, 0, Almacen, COALESCE(Caja, 0), NOW(), pFormaDePago, pMetodoDePago, Moneda, TipoCambio, vCredito, vCredito * TipoCambio
      FROM VentasE WHERE IdVentaE = pIdVentaE;
    SET vImporte = ROUND(vCredito / NULLIF(pCantidadDeAbonos, 0), 2);
    WHILE vAbono <= pCantidadDeAbonos DO
        INSERT INTO CalendarioDePagos (IdVentaE, NumeroDePago, FechaDePago, Importe)
        VALUES (pIdVentaE, vAbono, DATE_ADD(DATE(pAPartirDe), INTERVAL vDias * vAbono DAY),
                IF(vAbono = pCantidadDeAbonos, vCredito - vImporte * (pCantidadDeAbonos - 1), vImporte));
        SET vAbono = vAbono + 1;
    END WHILE;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
