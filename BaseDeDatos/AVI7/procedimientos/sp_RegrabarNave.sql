-- Cambia una nave; Resultado = 'OK' si existe (042 clsMantAnaqueles.RegrabarDatosNave).
DROP PROCEDURE IF EXISTS sp_RegrabarNave;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNave(IN pAlmacen INT, IN pIdNave INT, IN pDescripcion VARCHAR(60), IN pUbicacion VARCHAR(100), IN pActivo BIT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI002NAV SET Descripcion = pDescripcion, Ubicacion = pUbicacion, Activo = pActivo
     WHERE Almacen = pAlmacen AND IdNave = pIdNave;
    SELECT IF(EXISTS (SELECT 1 FROM AVI002NAV WHERE Almacen = pAlmacen AND IdNave = pIdNave), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
