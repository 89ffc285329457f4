-- Los tipos de inventario físico (042 clsMantInventarios.ConsultaTiposDeInventarioN; 085 ucInventario).
DROP PROCEDURE IF EXISTS sp_TiposDeinventarioN;
DELIMITER //
CREATE PROCEDURE sp_TiposDeinventarioN()
BEGIN
    SELECT TipoDeInventario, Descripcion FROM AVI016TDI ORDER BY Descripcion;
END //
DELIMITER ;
