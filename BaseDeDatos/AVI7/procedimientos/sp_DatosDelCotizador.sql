-- Datos de un cotizador de un almacén (092 ucCotizadores por 042 clsCotizadores.ConsultaDatosCotizador).
DROP PROCEDURE IF EXISTS sp_DatosDelCotizador;
DELIMITER //
CREATE PROCEDURE sp_DatosDelCotizador(IN pAlmacen INT, IN pCotizador INT)
BEGIN
    SELECT * FROM AVI024COT WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
END //
DELIMITER ;
