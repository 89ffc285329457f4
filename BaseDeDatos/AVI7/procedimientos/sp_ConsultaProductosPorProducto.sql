-- Un producto por su código, con los datos y el costo de su última partida de compra (042
-- clsMantCompras.ConsultaProductosPorProducto; 031 ucArmaKits, 004 ucProducto).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosPorProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT D.IdCompraE, D.IdCompraD, D.Producto, D.Descripcion, D.Costo, D.Costo * D.TipoCambio AS CostoMN
      FROM AVI014COMD D
     WHERE D.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE Producto = pProducto);
END //
DELIMITER ;
