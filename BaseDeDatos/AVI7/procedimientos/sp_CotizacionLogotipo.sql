-- Logotipo de la sucursal de una cotización (042 clsMantCotizaciones.RSDatosCotizacionDS, tabla Logotipo de
-- 078).
DROP PROCEDURE IF EXISTS sp_CotizacionLogotipo;
DELIMITER //
CREATE PROCEDURE sp_CotizacionLogotipo(IN pIdCotizacionE INT)
BEGIN
    SELECT a.Almacen, a.Logotipo
      FROM CotizacionesE e
      JOIN AVI002ALM a ON a.Almacen = e.Almacen
     WHERE e.IdCotizacionE = pIdCotizacionE;
END //
DELIMITER ;
