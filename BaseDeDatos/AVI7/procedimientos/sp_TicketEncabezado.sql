-- Renglones del membrete (encabezado) del ticket de una venta: los de la caja en que se vendió
-- (042 clsRSTicketDS.RSTicketDS, tabla Membrete del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketEncabezado;
DELIMITER //
CREATE PROCEDURE sp_TicketEncabezado(IN pIdVentaE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM VentasE e
      JOIN AVI022CAJ c ON c.Almacen = e.Almacen AND c.Caja = e.Caja
      JOIN AVI020MEMD r ON r.Membrete = c.MembreteTT
     WHERE e.IdVentaE = pIdVentaE
     ORDER BY r.Renglon;
END //
DELIMITER ;
