-- Renglones del leyenda (pie) del ticket de un pago de servicios: los de la caja en que se cobró
-- (042 clsRSTicketDS.RSTicketPOSDS, tabla Leyenda del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketLeyendaPOS;
DELIMITER //
CREATE PROCEDURE sp_TicketLeyendaPOS(IN pIdPOSE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM PagosPOSE e
      JOIN AVI022CAJ c ON c.Almacen = e.Almacen AND c.Caja = e.Caja
      JOIN AVI021LEYD r ON r.Leyenda = c.LeyendaTT
     WHERE e.IdPOSE = pIdPOSE
     ORDER BY r.Renglon;
END //
DELIMITER ;
