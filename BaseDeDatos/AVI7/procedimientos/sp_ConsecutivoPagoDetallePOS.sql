-- Agrega un servicio como renglón del pago de servicios IdEncabezado; responde Resultado e IdPOSD
-- (042 clsMantOpCaja.ConsecutivoPagoDetallePOS; 056 graba después cantidad y precio con
-- sp_RegrabarPOSDetalle).
DROP PROCEDURE IF EXISTS sp_ConsecutivoPagoDetallePOS;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoPagoDetallePOS(IN pIdEncabezado INT, IN pCodigo VARCHAR(20))
BEGIN
    INSERT INTO PagosPOSD (IdPOSE, Codigo, Descripcion, Cantidad, PrecioUnitario, PrecioFinalMN)
    VALUES (pIdEncabezado, pCodigo, pCodigo, 0, 0, 0);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPOSD;
END //
DELIMITER ;
