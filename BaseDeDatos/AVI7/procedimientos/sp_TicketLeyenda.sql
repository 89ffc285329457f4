-- Renglones del leyenda (pie) del ticket de una venta: los de la caja en que se vendió
-- (042 clsRSTicketDS.RSTicketDS, tabla Leyenda del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketLeyenda;
DELIMITER //
CREATE PROCEDURE sp_TicketLeyenda(IN pIdVentaE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM VentasE e
      JOIN AVI022CAJ c ON c.Almacen = e.Almacen AND c.Caja = e.Caja
      JOIN AVI021LEYD r ON r.Leyenda = c.LeyendaTT
     WHERE e.IdVentaE = pIdVentaE
     ORDER BY r.Renglon;
END //
DELIMITER ;
