-- Renglones del membrete (encabezado) de una cotización en ticket: los del cotizador en que se hizo
-- (042 clsMantCotizaciones.RSDatosCotizacionDS, tabla Membrete de 078).
DROP PROCEDURE IF EXISTS sp_CotizacionEncabezado;
DELIMITER //
CREATE PROCEDURE sp_CotizacionEncabezado(IN pIdCotizacionE INT)
BEGIN
    SELECT r.Renglon, r.Descripcion, r.Negritas, r.`DobleTamaño`
      FROM CotizacionesE e
      JOIN AVI024COT c ON c.Almacen = e.Almacen AND c.Cotizador = e.Cotizador
      JOIN AVI020MEMD r ON r.Membrete = c.MembreteTT
     WHERE e.IdCotizacionE = pIdCotizacionE
     ORDER BY r.Renglon;
END //
DELIMITER ;
