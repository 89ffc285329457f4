-- Los datos de un pago de servicios para su ticket, un renglón por servicio pagado, con el encabezado del pago
-- (042 clsRSTicketDS.RSTicketPOSDS, tabla Detalle del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketPOSDatosCompletos;
DELIMITER //
CREATE PROCEDURE sp_TicketPOSDatosCompletos(IN pIdPOSE INT)
BEGIN
    SELECT e.IdPOSE, e.FechaDePago, e.Almacen, e.Caja, e.Usuario, d.Codigo, d.Descripcion, d.Cantidad,
           d.PrecioUnitario, d.PrecioFinalMN AS Importe
      FROM PagosPOSE e
      JOIN PagosPOSD d ON d.IdPOSE = e.IdPOSE
     WHERE e.IdPOSE = pIdPOSE
     ORDER BY d.IdPOSD;
END //
DELIMITER ;
