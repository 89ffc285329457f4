-- Los clientes a los que está asignado un producto ('' : todos los productos), por cliente (042
-- clsMantProductos.RSProductosAsignadosACliente; el reporte de productos por cliente, 123).
DROP PROCEDURE IF EXISTS sp_ProductoAsignadoACliente;
DELIMITER //
CREATE PROCEDURE sp_ProductoAsignadoACliente(IN pProducto VARCHAR(30))
BEGIN
    SELECT a.Cliente, c.Nombre, a.Producto, p.Descripcion, a.`Codigo alterno`, a.Lista
      FROM AVI023CLIP a
      JOIN AVI023CLI c ON c.Cliente = a.Cliente
      LEFT JOIN AVI015PRO p ON p.Producto = a.Producto
     WHERE COALESCE(pProducto, '') = '' OR a.Producto = pProducto
     ORDER BY c.Nombre, a.Producto;
END //
DELIMITER ;
