-- El timbre de una nota de crédito a cliente, si lo tiene (042 clsFacturacion.DSDatosParaNotaDeCredito40, tabla NdCComplemento).
DROP PROCEDURE IF EXISTS sp_DatosComplementoNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_DatosComplementoNotaDeCredito(IN pNotaDeCredito INT)
BEGIN
    SELECT IdNDCE, Serie, Folio, UUID FROM NotasDeCreditoE WHERE IdNDCE = pNotaDeCredito AND UUID IS NOT NULL;
END //
DELIMITER ;
