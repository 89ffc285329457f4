-- El calendario de pagos de una venta a crédito (042 clsRSTicketDS.RSTicketDS, tabla Calendario del ticket de
-- 107).
DROP PROCEDURE IF EXISTS sp_CalendarioDePagosPorIdVentaE;
DELIMITER //
CREATE PROCEDURE sp_CalendarioDePagosPorIdVentaE(IN pIdVentaE INT)
BEGIN
    SELECT NumeroDePago, FechaDePago, Importe
      FROM CalendarioDePagos
     WHERE IdVentaE = pIdVentaE
     ORDER BY NumeroDePago;
END //
DELIMITER ;
