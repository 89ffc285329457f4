-- Clientes con precio asignado (042 clsMantPreciosPC.RSClientesConPrecioAsignadoPorProductoDS; 122 lo pasa al
-- reporte como tabla Clientes): los productos asignados al cliente (0: todos) y del producto ('' : todos),
-- con el precio de la lista que se le respeta. Los precios de las listas están en pesos.
DROP PROCEDURE IF EXISTS sp_ClientesConPrecioAsignadoPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ClientesConPrecioAsignadoPorProducto(IN pAlmacen INT, IN pCliente INT, IN pProducto VARCHAR(30),
    IN pMoneda VARCHAR(3), IN pFecha DATETIME)
BEGIN
    SELECT a.Cliente, c.Nombre, a.Producto, p.Descripcion, a.`Codigo alterno`, a.Lista, l.Precio
      FROM AVI023CLIP a
      JOIN AVI023CLI c ON c.Cliente = a.Cliente
      LEFT JOIN AVI015PRO p ON p.Producto = a.Producto
      LEFT JOIN AVI015PLP l ON l.Producto = a.Producto AND l.Lista = a.Lista
     WHERE (COALESCE(pCliente, 0) = 0 OR a.Cliente = pCliente)
       AND (COALESCE(pProducto, '') = '' OR a.Producto = pProducto)
     ORDER BY c.Nombre, a.Producto;
END //
DELIMITER ;
