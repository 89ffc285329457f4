-- La fotografía de una partida de compra (042 clsMantCompras.ObtenerFotografia; 004 ucProducto).
DROP PROCEDURE IF EXISTS sp_ObtenerFotografia;
DELIMITER //
CREATE PROCEDURE sp_ObtenerFotografia(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT Fotografia FROM AVI014COMD WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
END //
DELIMITER ;
