-- Los productos que cumplen las condiciones que arma la búsqueda de productos (042 clsMantProductos.
-- BuscarProductosCondicionado; 074 ucBuscarP, la que la caja y el cotizador 056 abren con F2): pCondiciones
-- filtra por marca, departamento y familia ("D.Marca = 3 And D.Departamento = 2") y pFiltros por el texto
-- (" And (D.Descripcion like '%x%' or D.Producto like ... or D.[Codigo de barras] like ...)"), sobre D, el
-- producto con los datos de su última compra (el método no envía el proveedor). Cada producto con su precio
-- en la primera lista, su existencia en el almacén y su última partida de compra.
DROP PROCEDURE IF EXISTS sp_BuscarProductosCondicionado;
DELIMITER //
CREATE PROCEDURE sp_BuscarProductosCondicionado(IN pAlmacen INT, IN pCondiciones TEXT, IN pFiltros TEXT)
BEGIN
    DECLARE vCondiciones TEXT DEFAULT TRIM(COALESCE(pCondiciones, ''));
    IF vCondiciones <> '' AND UPPER(LEFT(vCondiciones, 4)) <> 'AND ' THEN
        SET vCondiciones = CONCAT('AND ', vCondiciones);
    END IF;
    SET @vAlmacen = pAlmacen;
    SET @vConsulta = CONCAT(
        'SELECT ? AS Almacen, D.Producto, D.Descripcion,',
        ' (SELECT L.Precio FROM AVI015PLP L WHERE L.Producto = D.Producto ORDER BY L.Lista LIMIT 1) AS Precio,',
        ' COALESCE((SELECT SUM(E.PiezasExistencia) FROM vw_ExistenciasPorProductoPorAlmacen E WHERE E.Almacen = D.Almacen AND E.Producto = D.Producto), 0) AS Existencia,',
        ' 0 AS Apartado, D.Marca, D.Departamento, D.Familia, D.IdCompraE, D.IdCompraD',
        ' FROM (SELECT ? AS Almacen, P.Producto, P.Descripcion, P.CodigoAlterno AS `Codigo de barras`, C.IdCompraE, C.IdCompraD,',
        '              COALESCE(C.Marca, P.Marca) AS Marca, COALESCE(C.Departamento, P.Departamento) AS Departamento, COALESCE(C.Familia, P.Familia) AS Familia',
        '         FROM AVI015PRO P JOIN AVI014COMD C ON C.IdCompraD = (SELECT MAX(X.IdCompraD) FROM AVI014COMD X WHERE X.Producto = P.Producto)) D',
        ' WHERE 1 = 1 ',
        vCondiciones, ' ', REPLACE(REPLACE(COALESCE(pFiltros, ''), '[', '`'), ']', '`'),
        ' ORDER BY D.Descripcion');
    PREPARE vBusqueda FROM @vConsulta;
    EXECUTE vBusqueda USING @vAlmacen, @vAlmacen;
    DEALLOCATE PREPARE vBusqueda;
END //
DELIMITER ;
