-- Los cotizadores de un almacén con su configuración y dispositivos (042 clsMantCotizadores.
-- ConsultaCotizadoresPorAlmacen; 081 ucCotizacionConfiguracion los lee por nombre).
DROP PROCEDURE IF EXISTS sp_CotizadoresPorAlmacen;
DELIMITER //
CREATE PROCEDURE sp_CotizadoresPorAlmacen(IN pAlmacen INT)
BEGIN
    SELECT c.*
      FROM AVI024COT c
     WHERE c.Almacen = pAlmacen
     ORDER BY c.Cotizador;
END //
DELIMITER ;
