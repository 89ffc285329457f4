-- Renglones del leyenda (pie) de una cotización en ticket: los del cotizador en que se hizo
-- (042 clsMantCotizaciones.RSDatosCotizacionDS, tabla Leyenda de 078).
DROP PROCEDURE IF EXISTS sp_CotizacionLeyenda;
DELIMITER //
CREATE PROCEDURE sp_CotizacionLeyenda(IN pIdCotizacionE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM CotizacionesE e
      JOIN AVI024COT c ON c.Almacen = e.Almacen AND c.Cotizador = e.Cotizador
      JOIN AVI021LEYD r ON r.Leyenda = c.LeyendaTT
     WHERE e.IdCotizacionE = pIdCotizacionE
     ORDER BY r.Renglon;
END //
DELIMITER ;
