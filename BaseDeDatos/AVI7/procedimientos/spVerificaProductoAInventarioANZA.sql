-- Graba la cuenta de verificación de un producto de un inventario físico
-- (042 teldeLin.clsMantInventarios.VerificaProductoAInventario; 085 ucCapturarInventario).
DROP PROCEDURE IF EXISTS spVerificaProductoAInventarioANZA;
DELIMITER //
CREATE PROCEDURE spVerificaProductoAInventarioANZA(IN pIdInventarioE INT, IN pIdInventarioD INT, IN pProducto VARCHAR(30),
                                                   IN pCantidad DECIMAL(18,3), IN pUsuario VARCHAR(30))
BEGIN
    UPDATE AVI016INVD
       SET ExistenciaVerificacion = pCantidad, FechaDeVerificacion = NOW(), UsuarioDeVerificacion = pUsuario
     WHERE IdInventarioE = pIdInventarioE AND IdInventarioD = pIdInventarioD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
