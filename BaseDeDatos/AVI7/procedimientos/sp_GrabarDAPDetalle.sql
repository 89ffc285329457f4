-- Agrega a la devolución pIdDevolucionE las piezas devueltas de un renglón de la compra, con su costo y
-- porcentaje de descuento; responde Resultado = 'OK' con su IdDevolucionD, o 'NOK' (042
-- clsMantCompras.GrabarDevolucionD; 068 ucDevolucionDetalle).
DROP PROCEDURE IF EXISTS sp_GrabarDAPDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarDAPDetalle(IN pIdDevolucionE INT, IN pIdCompraEO INT, IN pIdCompraDO INT,
                                     IN pCantidad DECIMAL(18,6), IN pCostoMN DECIMAL(18,6),
                                     IN pPorcentajeDescuentoMN DECIMAL(18,6))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdDevolucionD;
    INSERT INTO AVI014DEVD (IdDevolucionE, IdCompraEO, IdCompraDO, Cantidad, CostoMN, PorcentajeDescuentoMN)
    VALUES (pIdDevolucionE, pIdCompraEO, pIdCompraDO, pCantidad, pCostoMN, pPorcentajeDescuentoMN);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdDevolucionD;
END //
DELIMITER ;
