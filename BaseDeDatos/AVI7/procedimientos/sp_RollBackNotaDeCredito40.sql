-- Deshace una nota de crédito a cliente cuyo CFDI no se timbró: sus renglones y su encabezado (042
-- clsFacturacion.DSReversarNotaDeCredito40; 059 clsNotaDeCredito40.ReversarNotaDeCredito40).
DROP PROCEDURE IF EXISTS sp_RollBackNotaDeCredito40;
DELIMITER //
CREATE PROCEDURE sp_RollBackNotaDeCredito40(IN pIdNDCE INT)
BEGIN
    DELETE d FROM NotasDeCreditoD d JOIN NotasDeCreditoE n ON n.IdNDCE = d.IdNDCE WHERE n.IdNDCE = pIdNDCE AND n.UUID IS NULL;
    DELETE FROM NotasDeCreditoE WHERE IdNDCE = pIdNDCE AND UUID IS NULL;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
