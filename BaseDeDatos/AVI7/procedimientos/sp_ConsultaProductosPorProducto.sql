-- Un producto por su código, con los datos y el costo de su última partida de compra y si su
-- presentación admite fracciones (042 clsMantCompras.ConsultaProductosPorProducto; 031 ucArmaKits, que
-- filtra con ello la cantidad del producto del kit; 004 ucProducto).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosPorProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT D.IdCompraE, D.IdCompraD, D.Producto, D.Descripcion, D.Costo, D.Costo * D.TipoCambio AS CostoMN,
           COALESCE(P.`Permite fracciones`, 0) AS `Permite fracciones`
      FROM AVI014COMD D
      LEFT JOIN AVI009PRE P ON P.Presentacion = D.Presentacion
     WHERE D.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE Producto = pProducto);
END //
DELIMITER ;
