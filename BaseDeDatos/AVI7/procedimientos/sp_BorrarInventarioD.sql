-- Quita un producto contado de un inventario físico; responde Resultado = 'OK'
-- (042 clsMantInventarios.BorrarDatosInventarioD; 085 ucCapturarInventario).
DROP PROCEDURE IF EXISTS sp_BorrarInventarioD;
DELIMITER //
CREATE PROCEDURE sp_BorrarInventarioD(IN pIdInventarioE INT, IN pIdInventarioD INT)
BEGIN
    DELETE FROM AVI016INVD WHERE IdInventarioE = pIdInventarioE AND IdInventarioD = pIdInventarioD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
