-- Borra un cotizador de un almacén; Resultado = 'OK', o 'NOK' con el "Codigo de error" de registro
-- relacionado que 092 ucCotizadores reconoce (042 clsCotizadores.BorrarCotizador).
DROP PROCEDURE IF EXISTS sp_BorrarCotizador;
DELIMITER //
CREATE PROCEDURE sp_BorrarCotizador(IN pAlmacen INT, IN pCotizador INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, -2147217900 AS `Codigo de error`;
    DELETE FROM AVI024COT WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
    SELECT 'OK' AS Resultado, 0 AS `Codigo de error`;
END //
DELIMITER ;
