-- Renglones del membrete (encabezado) del ticket de un pago de servicios: los de la caja en que se cobró
-- (042 clsRSTicketDS.RSTicketPOSDS, tabla Membrete del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketEncabezadoPOS;
DELIMITER //
CREATE PROCEDURE sp_TicketEncabezadoPOS(IN pIdPOSE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM PagosPOSE e
      JOIN AVI022CAJ c ON c.Almacen = e.Almacen AND c.Caja = e.Caja
      JOIN AVI020MEMD r ON r.Membrete = c.MembreteTT
     WHERE e.IdPOSE = pIdPOSE
     ORDER BY r.Renglon;
END //
DELIMITER ;
