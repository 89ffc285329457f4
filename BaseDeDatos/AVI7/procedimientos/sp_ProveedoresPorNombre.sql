-- Proveedores por nombre, la lista completa (042 clsMantProveedores.ConsultaProveedoresPorNombre; 125 muestra
-- Nombre y toma Proveedor).
DROP PROCEDURE IF EXISTS sp_ProveedoresPorNombre;
DELIMITER //
CREATE PROCEDURE sp_ProveedoresPorNombre()
BEGIN
    SELECT Proveedor, Nombre
      FROM AVI010PRV
     ORDER BY Nombre;
END //
DELIMITER ;
