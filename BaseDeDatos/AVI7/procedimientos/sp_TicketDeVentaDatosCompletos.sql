-- Los datos de una venta para su ticket, un renglón por producto vendido, con el encabezado de la venta y el
-- cliente (042 clsRSTicketDS.RSTicketDS, tabla Detalle del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketDeVentaDatosCompletos;
DELIMITER //
CREATE PROCEDURE sp_TicketDeVentaDatosCompletos(IN pIdVentaE INT)
BEGIN
    SELECT e.IdVentaE, e.FechaDeVenta, e.Almacen, e.Caja, e.Usuario, e.Cliente, c.Nombre,
           d.Producto, d.Descripcion, d.Cantidad, d.Precio, d.Importe
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
      LEFT JOIN AVI023CLI c ON c.Cliente = e.Cliente
     WHERE e.IdVentaE = pIdVentaE
     ORDER BY d.IdVentaD;
END //
DELIMITER ;
