-- Logotipo de la sucursal en que se cobró un pago de servicios (042 clsRSTicketDS.RSTicketPOSDS, tabla
-- Logotipo del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketLogotipoPOS;
DELIMITER //
CREATE PROCEDURE sp_TicketLogotipoPOS(IN pIdPOSE INT)
BEGIN
    SELECT a.Almacen, a.Logotipo
      FROM PagosPOSE e
      JOIN AVI002ALM a ON a.Almacen = e.Almacen
     WHERE e.IdPOSE = pIdPOSE;
END //
DELIMITER ;
