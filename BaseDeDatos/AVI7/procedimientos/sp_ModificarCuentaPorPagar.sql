-- Regraba la cuenta por pagar de una compra modificada: método y forma de pago, anticipo, lo que queda
-- por pagar tras él (pTotalAPagar), abonos, periodo y fecha del primero; mientras no se haya pagado
-- ningún abono su calendario se rehace como lo abre sp_GrabarCuentasPorPagar. Responde Resultado = 'OK'
-- (042 clsMantCXP.ModificarCuentaPorPagar; 057 ucCompraIndividual, Modificar de ucCompras).
DROP PROCEDURE IF EXISTS sp_ModificarCuentaPorPagar;
DELIMITER //
CREATE PROCEDURE sp_ModificarCuentaPorPagar(IN pIdCompra INT, IN pMetodoDePago VARCHAR(3), IN pFormaDePago VARCHAR(2),
    IN pAnticipo DECIMAL(18,6), IN pTotalAPagar DECIMAL(18,6), IN pCantidadDePagos INT, IN pPeriodoDeTiempo INT,
    IN pAPartirDe DATETIME, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE vAbono INT DEFAULT 1;
    DECLARE vImporte DECIMAL(18,6);
    DECLARE vDias INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    SELECT COALESCE(MAX(EquivalenciaEnDias), 0) INTO vDias FROM PeriodosDeTiempo WHERE Periodo = pPeriodoDeTiempo;
    START TRANSACTION;
    UPDATE AVI014COM
       SET MetodoDePago = IFNULL(NULLIF(pMetodoDePago, ''), MetodoDePago), FormaDePago = NULLIF(pFormaDePago, ''),
           Anticipo = pAnticipo, Plazo = pCantidadDePagos, PeriodoDeTiempo = pPeriodoDeTiempo, APartirDe = pAPartirDe,
           Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
     WHERE IdCompraE = pIdCompra;
    INSERT INTO AVI016CXP (IdCompraE, Moneda, TipoCambio, Anticipo, CantidadDeAbonos, PeriodoDeTiempo, APartirDe, TotalAPagar)
    SELECT IdCompraE, Moneda, TipoCambio, pAnticipo, pCantidadDePagos, pPeriodoDeTiempo, IFNULL(pAPartirDe, NOW()), pTotalAPagar + pAnticipo
      FROM AVI014COM WHERE IdCompraE = pIdCompra
    ON DUPLICATE KEY UPDATE Anticipo = pAnticipo, CantidadDeAbonos = pCantidadDePagos, PeriodoDeTiempo = pPeriodoDeTiempo,
                            APartirDe = IFNULL(pAPartirDe, AVI016CXP.APartirDe), TotalAPagar = pTotalAPagar + pAnticipo;
    IF NOT EXISTS (SELECT 1 FROM AVI016CPG WHERE IdCompraE = pIdCompra AND ImporteDelPago <> 0) THEN
        DELETE FROM AVI016CPG WHERE IdCompraE = pIdCompra;
        SET vImporte = ROUND(pTotalAPagar / NULLIF(pCantidadDePagos, 0), 2);
        WHILE vAbono <= pCantidadDePagos DO
            INSERT INTO AVI016CPG (IdCompraE, IdAbonoE, FechaProgramada, TotalAPagar)
            SELECT pIdCompra, vAbono, DATE_ADD(DATE(APartirDe), INTERVAL vDias * vAbono DAY),
                   IF(vAbono = pCantidadDePagos, pTotalAPagar - vImporte * (pCantidadDePagos - 1), vImporte)
              FROM AVI016CXP WHERE IdCompraE = pIdCompra;
            SET vAbono = vAbono + 1;
        END WHILE;
    END IF;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
