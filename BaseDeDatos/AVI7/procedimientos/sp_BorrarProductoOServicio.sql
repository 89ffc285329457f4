-- Borra un producto o servicio; Resultado = 'OK' si existía (042 clsMantProductosYServicios.BorrarProductoYServicios).
DROP PROCEDURE IF EXISTS sp_BorrarProductoOServicio;
DELIMITER //
CREATE PROCEDURE sp_BorrarProductoOServicio(IN pCodigo VARCHAR(20))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM ProductosYServicios WHERE Codigo = pCodigo;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
