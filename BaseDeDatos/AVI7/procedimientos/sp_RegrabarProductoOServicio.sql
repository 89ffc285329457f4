-- Cambia un producto o servicio; Resultado = 'OK' si existía (042 clsMantProductosYServicios.RegrabarProductosYServicios).
DROP PROCEDURE IF EXISTS sp_RegrabarProductoOServicio;
DELIMITER //
CREATE PROCEDURE sp_RegrabarProductoOServicio(IN pCodigo VARCHAR(20), IN pDescripcion VARCHAR(150), IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE ProductosYServicios SET Descripcion = pDescripcion, Categoria = pCategoria, SubCategoria = pSubCategoria,
           Usuario = pUsuario, FechaActualizacion = NOW()
     WHERE Codigo = pCodigo;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
