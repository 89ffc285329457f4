-- Los abonos de la cuenta por pagar de una compra con lo pagado en cada uno (042 clsMantCompras.
-- DSConsultaCompraImpuestosCXPyCalendario, tabla Calendario).
DROP PROCEDURE IF EXISTS sp_CalendarioDePagosPorIdCompraE;
DELIMITER //
CREATE PROCEDURE sp_CalendarioDePagosPorIdCompraE(IN pIdCompraE INT)
BEGIN
    SELECT IdAbonoE, FechaProgramada AS FechaDePago, TotalAPagar, ImporteDelPago AS Pagado
      FROM AVI016CPG
     WHERE IdCompraE = pIdCompraE
     ORDER BY IdAbonoE;
END //
DELIMITER ;
