-- Cancela una nota de crédito a cliente con su motivo y su fecha (042 clsMantNDCCliente.CancelarNDC; 065
-- ucCancelarNDC): deja de ofrecerse como saldo a favor del cliente. Una ya cancelada responde NOK.
DROP PROCEDURE IF EXISTS sp_CancelarNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_CancelarNotaDeCredito(IN pIdNDCE INT, IN pMotivo VARCHAR(250), IN pUsuario VARCHAR(30), IN pFecha DATETIME)
BEGIN
    UPDATE NotasDeCreditoE SET Cancelada = 1, MotivoCancelacion = pMotivo, FechaCancelacion = pFecha, FechaDeActualizacion = NOW()
     WHERE IdNDCE = pIdNDCE AND NOT Cancelada;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
