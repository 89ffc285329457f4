-- Logotipo de la sucursal en que se hizo una venta (042 clsRSTicketDS.RSTicketDS, tabla Logotipo del ticket
-- de 107).
DROP PROCEDURE IF EXISTS sp_TicketLogotipo;
DELIMITER //
CREATE PROCEDURE sp_TicketLogotipo(IN pIdVentaE INT)
BEGIN
    SELECT a.Almacen, a.Logotipo
      FROM VentasE e
      JOIN AVI002ALM a ON a.Almacen = e.Almacen
     WHERE e.IdVentaE = pIdVentaE;
END //
DELIMITER ;
