-- Registra un impuesto de una partida de compra (042 clsMantCompras.RegistrarImpuestoCompraDetalle).
DROP PROCEDURE IF EXISTS sp_RegistrarImpuestoCompraDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegistrarImpuestoCompraDetalle(IN pIdCompraE INT, IN pIdCompraD INT, IN pTipoDeImpuesto VARCHAR(1),
    IN pImpuesto VARCHAR(3), IN pTasa DECIMAL(18,6), IN pImporte DECIMAL(18,6), IN pBase DECIMAL(18,6),
    IN pClaveImpuesto VARCHAR(10), IN pPorcentaje INT, IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI014COMDIMP (IdCompraE, IdCompraD, TipoDeImpuesto, Impuesto, Tasa, Importe, Base, ClaveImpuesto, Porcentaje, Moneda, TipoCambio)
    VALUES (pIdCompraE, pIdCompraD, pTipoDeImpuesto, pImpuesto, pTasa, pImporte, pBase, pClaveImpuesto, pPorcentaje, pMoneda, pTipoCambio);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
