-- Borra una nota de crédito a cliente aún no aplicada, con sus renglones; Resultado = 'OK' o 'NOK'
-- (042 clsMantNotasDeCredito.BorrarNotaDeCredito; 065 ucNotaDeCredito en modo 4).
DROP PROCEDURE IF EXISTS sp_BorraNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_BorraNotaDeCredito(IN pIdNDC INT)
BEGIN
    IF EXISTS (SELECT 1 FROM NotasDeCreditoE WHERE IdNDCE = pIdNDC AND ValorAplicado = 0) THEN
        DELETE FROM NotasDeCreditoD WHERE IdNDCE = pIdNDC;
        DELETE FROM NotasDeCreditoE WHERE IdNDCE = pIdNDC;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
