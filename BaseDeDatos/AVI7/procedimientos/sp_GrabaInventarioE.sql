-- Abre un inventario físico; responde Resultado = 'OK' con su número en Llave, o 'NOK'
-- (042 clsMantInventarios.GrabarDatosInventario; 085 ucInventario).
DROP PROCEDURE IF EXISTS sp_GrabaInventarioE;
DELIMITER //
CREATE PROCEDURE sp_GrabaInventarioE(IN pAlmacen INT, IN pFecha DATETIME, IN pDescripcion VARCHAR(250),
                                     IN pTipoDeInventario CHAR(2), IN pUsuarioApertura VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI016INVE (Almacen, Fecha, Descripcion, TipoDeInventario, UsuarioDeApertura, `Fecha de actualizacion`)
    VALUES (pAlmacen, pFecha, pDescripcion, pTipoDeInventario, pUsuarioApertura, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
