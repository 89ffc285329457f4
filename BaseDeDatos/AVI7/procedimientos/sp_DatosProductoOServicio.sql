-- Datos de un producto o servicio (042 clsMantProductosYServicios.ConsultaProductosYServicios).
DROP PROCEDURE IF EXISTS sp_DatosProductoOServicio;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoOServicio(IN pCodigo VARCHAR(20))
BEGIN
    SELECT Codigo, Descripcion, Categoria, SubCategoria, Usuario, FechaActualizacion FROM ProductosYServicios WHERE Codigo = pCodigo;
END //
DELIMITER ;
