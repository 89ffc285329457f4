-- La última partida de compra de un producto, la del almacén antes que la de otro (042 clsMantProductos.
-- ConsultaIdCompraEyDPorProducto; 066 ucBuscarXP al aceptar el producto elegido).
DROP PROCEDURE IF EXISTS sp_ConsultaIdCompraEyDPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaIdCompraEyDPorProducto(IN pAlmacen INT, IN pProducto VARCHAR(30))
BEGIN
    SELECT D.IdCompraE, D.IdCompraD
      FROM AVI014COMD D JOIN AVI014COM C ON C.IdCompraE = D.IdCompraE
     WHERE D.Producto = pProducto
     ORDER BY C.Almacen = pAlmacen DESC, D.IdCompraD DESC
     LIMIT 1;
END //
DELIMITER ;
