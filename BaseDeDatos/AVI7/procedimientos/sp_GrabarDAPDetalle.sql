-- Agrega a la devolución pIdDevolucionE las piezas devueltas de un renglón de la compra, con su costo y
-- porcentaje de descuento; responde Resultado = 'OK' con su IdDevolucionD, o 'NOK' (042
-- clsMantCompras.GrabarDevolucionD; 068 ucDevolucionDetalle). Si la compra tiene cuenta por pagar, lo
-- devuelto (piezas por costo menos descuento) baja lo que se le debe al proveedor: el total de la cuenta y
-- lo que falta por pagar de sus abonos, del último hacia el primero.
DROP PROCEDURE IF EXISTS sp_GrabarDAPDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarDAPDetalle(IN pIdDevolucionE INT, IN pIdCompraEO INT, IN pIdCompraDO INT,
                                     IN pCantidad DECIMAL(18,6), IN pCostoMN DECIMAL(18,6),
                                     IN pPorcentajeDescuentoMN DECIMAL(18,6))
BEGIN
    DECLARE vIdDevolucionD INT;
    DECLARE vResta DECIMAL(18,6);
    DECLARE vBaja DECIMAL(18,6);
    DECLARE vAbono INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado, 0 AS IdDevolucionD; END;
    START TRANSACTION;
    INSERT INTO AVI014DEVD (IdDevolucionE, IdCompraEO, IdCompraDO, Cantidad, CostoMN, PorcentajeDescuentoMN)
    VALUES (pIdDevolucionE, pIdCompraEO, pIdCompraDO, pCantidad, pCostoMN, pPorcentajeDescuentoMN);
    SET vIdDevolucionD = LAST_INSERT_ID();
    SELECT pCantidad * pCostoMN * (1 - pPorcentajeDescuentoMN / 100) / TipoCambio INTO vResta
      FROM AVI016CXP WHERE IdCompraE = pIdCompraEO;
    IF vResta IS NOT NULL THEN
        UPDATE AVI016CXP SET TotalAPagar = TotalAPagar - vResta WHERE IdCompraE = pIdCompraEO;
        SET vAbono = (SELECT MAX(IdAbonoE) FROM AVI016CPG WHERE IdCompraE = pIdCompraEO);
        WHILE vResta > 0 AND vAbono > 0 DO
            SET vBaja = IFNULL((SELECT LEAST(vResta, GREATEST(TotalAPagar - ImporteDelPago, 0)) FROM AVI016CPG
                                 WHERE IdCompraE = pIdCompraEO AND IdAbonoE = vAbono), 0);
            UPDATE AVI016CPG SET TotalAPagar = TotalAPagar - vBaja WHERE IdCompraE = pIdCompraEO AND IdAbonoE = vAbono;
            SET vResta = vResta - vBaja, vAbono = vAbono - 1;
        END WHILE;
    END IF;
    COMMIT;
    SELECT 'OK' AS Resultado, vIdDevolucionD AS IdDevolucionD;
END //
DELIMITER ;
