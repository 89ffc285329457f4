-- Clientes por nombre, la lista completa (042 clsMantClientes.ConsultaClientesPorNombre; 025
-- ucFiltroVentas1 muestra Nombre y toma Cliente).
DROP PROCEDURE IF EXISTS sp_ClientesPorNombre;
DELIMITER //
CREATE PROCEDURE sp_ClientesPorNombre()
BEGIN
    SELECT Cliente, Nombre
      FROM AVI023CLI
     ORDER BY Nombre;
END //
DELIMITER ;
