-- Los productos con precio asignado de un cliente (042 clsMantClientes.DSInformacionGeneralCliente,
-- tabla "Asignados"; 096 ucCliente los muestra con el precio de su lista).
DROP PROCEDURE IF EXISTS sp_ProductosAsignadosPorCliente;
DELIMITER //
CREATE PROCEDURE sp_ProductosAsignadosPorCliente(IN pCliente INT)
BEGIN
    SELECT Producto, `Codigo alterno`, Descripcion, Lista FROM AVI023CLIP WHERE Cliente = pCliente ORDER BY Producto;
END //
DELIMITER ;
