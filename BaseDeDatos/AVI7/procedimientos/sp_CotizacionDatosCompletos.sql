-- Los datos de una cotización para imprimirla, un renglón por producto, con su encabezado y el cliente con
-- su correo y su móvil (042 clsMantCotizaciones.RSDatosCotizacionHDS y RSDatosCotizacionDS, tabla Cotizacion
-- de 078).
DROP PROCEDURE IF EXISTS sp_CotizacionDatosCompletos;
DELIMITER //
CREATE PROCEDURE sp_CotizacionDatosCompletos(IN pIdCotizacion INT)
BEGIN
    SELECT e.IdCotizacionE, e.Cotizacion, e.FechaDeCotizacion, e.Almacen, e.Cotizador, e.Moneda, e.Cliente,
           c.Nombre, c.`e-mail1`, c.`e-mail2`, c.Movil, d.Producto, d.Descripcion, d.Cantidad, d.Precio, d.Importe
      FROM CotizacionesE e
      JOIN CotizacionesD d ON d.IdCotizacionE = e.IdCotizacionE
      LEFT JOIN AVI023CLI c ON c.Cliente = e.Cliente
     WHERE e.IdCotizacionE = pIdCotizacion
     ORDER BY d.IdCotizacionD;
END //
DELIMITER ;
