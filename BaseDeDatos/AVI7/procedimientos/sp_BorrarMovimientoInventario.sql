-- Borra los movimientos de un producto aplicado de un inventario físico, lo que devuelve la existencia que
-- ajustaron, y deja por aplicar el producto, su anaquel y el inventario; responde Resultado = 'OK'
-- (042 clsMantInventarios.BorrarMovimientoInventario; 085 ucMovimientos).
DROP PROCEDURE IF EXISTS sp_BorrarMovimientoInventario;
DELIMITER //
CREATE PROCEDURE sp_BorrarMovimientoInventario(IN pIdInventarioE INT, IN pIdInventarioD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    DELETE FROM AVI016INVM WHERE IdInventarioE = pIdInventarioE AND IdInventarioD = pIdInventarioD;
    UPDATE AVI016INVD SET Aplicado = 0 WHERE IdInventarioE = pIdInventarioE AND IdInventarioD = pIdInventarioD;
    UPDATE AVI016INVA a JOIN AVI016INVD d ON d.IdInventarioE = a.IdInventarioE AND d.Almacen = a.Almacen
                                         AND d.Nave = a.Nave AND d.Zona = a.Zona AND d.Anaquel = a.Anaquel
       SET a.Aplicado = 0
     WHERE d.IdInventarioE = pIdInventarioE AND d.IdInventarioD = pIdInventarioD;
    UPDATE AVI016INVE SET Aplicado = 0, FechaDeAplicacion = NULL, UsuarioDeAplicacion = NULL
     WHERE IdInventarioE = pIdInventarioE;
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
