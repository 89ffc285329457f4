-- Marca un impuesto (su tasa) de una lista de precios en una partida de compra (042
-- clsMantImpuestos.RegrabarImpuestosPorLDP; 076 frmWImpuestosJALRENOR).
DROP PROCEDURE IF EXISTS sp_RegrabarImpuestosPorLDP;
DELIMITER //
CREATE PROCEDURE sp_RegrabarImpuestosPorLDP(IN pIdCompraE INT, IN pIdCompraD INT, IN pLista INT,
                                            IN pTipoDeImpuesto VARCHAR(1), IN pPorcentaje DECIMAL(18,6))
BEGIN
    INSERT IGNORE INTO AVI014COMDI (IdCompraE, IdCompraD, Lista, TipoDeImpuesto, Porcentaje)
    VALUES (pIdCompraE, pIdCompraD, pLista, pTipoDeImpuesto, pPorcentaje);
    SELECT 'OK' AS Resultado, '' AS `Codigo de error`;
END //
DELIMITER ;
