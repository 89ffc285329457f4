-- Los productos cuyo código, descripción o código alterno contienen el texto tecleado, con los datos de su
-- última compra (costo, oculto; precio de la primera lista; kit y subproductos) y su existencia en el almacén
-- (042 clsMantProductos.ConsultaProductosPorProdDescYCodBarSC; 066 ucBuscarXP, que el cotizador 056 abre con
-- un código que no existe, lee las columnas por posición: 0 producto, 4 existencia, 7 a 9 kit y subproductos).
DROP PROCEDURE IF EXISTS sp_ProductosPorProdDescYCodBarSC;
DELIMITER //
CREATE PROCEDURE sp_ProductosPorProdDescYCodBarSC(IN pAlmacen INT, IN pCadenaDeBusqueda VARCHAR(250))
BEGIN
    SELECT P.Producto, P.Descripcion, D.Costo,
           (SELECT L.Precio FROM AVI015PLP L WHERE L.Producto = P.Producto ORDER BY L.Lista LIMIT 1) AS Precio,
           COALESCE((SELECT SUM(E.PiezasExistencia) FROM vw_ExistenciasPorProductoPorAlmacen E
                      WHERE E.Almacen = pAlmacen AND E.Producto = P.Producto), 0) AS Existencia,
           P.CodigoAlterno AS `Codigo alterno`, D.ClaveUnidad,
           D.KitArmado = 1 AS `Kit armado`, D.RequiereSP = 1 AS RequiereSubProducto, D.CantidadSP AS CantidadSubProductos
      FROM AVI015PRO P
      JOIN AVI014COMD D ON D.IdCompraD = (SELECT MAX(X.IdCompraD) FROM AVI014COMD X WHERE X.Producto = P.Producto)
     WHERE P.Producto LIKE CONCAT('%', COALESCE(pCadenaDeBusqueda, ''), '%')
        OR P.Descripcion LIKE CONCAT('%', COALESCE(pCadenaDeBusqueda, ''), '%')
        OR P.CodigoAlterno LIKE CONCAT('%', COALESCE(pCadenaDeBusqueda, ''), '%')
     ORDER BY P.Descripcion;
END //
DELIMITER ;
