-- Abre un pago de servicios en una caja: su encabezado en PagosPOSE con la fecha, almacén, caja, moneda,
-- tipo de cambio y usuario; responde Resultado e IdPOSE (042 clsMantOpCaja.GrabarConsecutivoPOS; 056
-- lo pide con el primer servicio que captura ucCajaEgresos).
DROP PROCEDURE IF EXISTS sp_ConsecutivoPagoEncabezadoPOS;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoPagoEncabezadoPOS(IN pFechaDePago DATETIME, IN pAlmacen INT, IN pCaja INT,
    IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    INSERT INTO PagosPOSE (FechaDePago, Almacen, Caja, Moneda, TipoCambio, Usuario)
    VALUES (pFechaDePago, pAlmacen, pCaja, pMoneda, pTipoCambio, pUsuario);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPOSE;
END //
DELIMITER ;
