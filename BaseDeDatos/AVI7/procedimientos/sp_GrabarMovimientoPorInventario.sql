-- Aplica un producto contado de un inventario físico a un renglón de compra: graba lo agregado o restado con
-- su motivo (AVI016INVM) y marca aplicado el producto; el anaquel queda aplicado cuando ya no le quedan
-- productos por aplicar, y el inventario, con su fecha y usuario, cuando ya no le quedan anaqueles.
-- Responde Resultado = 'OK' o 'NOK' (042 clsALVIVIO.clsMantInventarios.GrabarMovimientoPorInventario;
-- 085 ucAplicarInventario).
DROP PROCEDURE IF EXISTS sp_GrabarMovimientoPorInventario;
DELIMITER //
CREATE PROCEDURE sp_GrabarMovimientoPorInventario(IN pIdInventarioE INT, IN pIdInventarioD INT, IN pIdCompraE INT,
                                                  IN pIdCompraD INT, IN pFecha DATETIME, IN pCantidadAgregada DECIMAL(18,3),
                                                  IN pMotivoDeAgregar VARCHAR(250), IN pCantidadRestada DECIMAL(18,3),
                                                  IN pMotivoDeRestar VARCHAR(250), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    START TRANSACTION;
    INSERT INTO AVI016INVM (IdInventarioE, IdInventarioD, IdCompraE, IdCompraD, Fecha, CantidadAgregada, MotivoDeAgregar,
                            CantidadRestada, MotivoDeRestar, Usuario)
    VALUES (pIdInventarioE, pIdInventarioD, pIdCompraE, pIdCompraD, pFecha, pCantidadAgregada, pMotivoDeAgregar,
            pCantidadRestada, pMotivoDeRestar, pUsuario);
    UPDATE AVI016INVD SET Aplicado = 1 WHERE IdInventarioE = pIdInventarioE AND IdInventarioD = pIdInventarioD;
    UPDATE AVI016INVA a JOIN AVI016INVD d ON d.IdInventarioE = a.IdInventarioE AND d.Almacen = a.Almacen
                                         AND d.Nave = a.Nave AND d.Zona = a.Zona AND d.Anaquel = a.Anaquel
       SET a.Aplicado = 1
     WHERE d.IdInventarioE = pIdInventarioE AND d.IdInventarioD = pIdInventarioD
       AND NOT EXISTS (SELECT 1 FROM AVI016INVD o WHERE o.IdInventarioE = a.IdInventarioE AND o.Almacen = a.Almacen
                          AND o.Nave = a.Nave AND o.Zona = a.Zona AND o.Anaquel = a.Anaquel AND NOT o.Aplicado);
    UPDATE AVI016INVE SET Aplicado = 1, FechaDeAplicacion = pFecha, UsuarioDeAplicacion = pUsuario
     WHERE IdInventarioE = pIdInventarioE
       AND NOT EXISTS (SELECT 1 FROM AVI016INVA a WHERE a.IdInventarioE = pIdInventarioE AND NOT a.Aplicado);
    COMMIT;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
