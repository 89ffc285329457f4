-- Agrega a un anaquel de un inventario físico la cuenta de un producto, con la existencia que el sistema
-- le da en la sucursal, su último costo de compra y su precio base (lista 0); responde su IdInventarioD
-- (042 teldeLin.clsMantInventarios.AgregarProductoAInventario; 085 ucCapturarInventario).
DROP PROCEDURE IF EXISTS spAgregarProductoAInventarioANZA;
DELIMITER //
CREATE PROCEDURE spAgregarProductoAInventarioANZA(IN pIdInventarioE INT, IN pAlmacen INT, IN pNave INT, IN pZona INT,
                                                  IN pAnaquel INT, IN pProducto VARCHAR(30), IN pCantidad DECIMAL(18,3),
                                                  IN pUsuario VARCHAR(30))
BEGIN
    INSERT INTO AVI016INVD (IdInventarioE, Almacen, Nave, Zona, Anaquel, Producto, ExistenciaSistema, PrecioCompra,
                            PrecioVenta, ExistenciaCaptura, FechaDeCaptura, UsuarioDeCaptura)
    SELECT pIdInventarioE, pAlmacen, pNave, pZona, pAnaquel, pProducto,
           IFNULL((SELECT PiezasExistencia FROM vw_ExistenciasPorProductoPorAlmacen
                    WHERE Almacen = pAlmacen AND Producto = pProducto), 0),
           IFNULL((SELECT d.Costo FROM AVI014COMD d WHERE d.Producto = pProducto ORDER BY d.IdCompraD DESC LIMIT 1), 0),
           IFNULL((SELECT l.Precio FROM AVI015PLP l WHERE l.Producto = pProducto AND l.Lista = 0), 0),
           pCantidad, NOW(), pUsuario;
    SELECT LAST_INSERT_ID() AS IdInventarioD;
END //
DELIMITER ;
