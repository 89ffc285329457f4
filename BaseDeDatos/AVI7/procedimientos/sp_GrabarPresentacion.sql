-- Agrega una presentación; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0 (042 clsMantPresentaciones).
DROP PROCEDURE IF EXISTS sp_GrabarPresentacion;
DELIMITER //
CREATE PROCEDURE sp_GrabarPresentacion(IN pDescripcion VARCHAR(60), IN pPermiteFracciones BIT, IN pPermitirCambiarCantidadDeProducto BIT, IN pPermitirCambiarImporteDelProducto BIT, IN pPermitirCambiarDescripcionDelProducto BIT, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI009PRE (Descripcion, `Permite fracciones`, `Permitir cambiar cantidad de producto`, `Permitir cambiar importe del producto`, `Permitir cambiar descripcion del producto`, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pPermiteFracciones, pPermitirCambiarCantidadDeProducto, pPermitirCambiarImporteDelProducto, pPermitirCambiarDescripcionDelProducto, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
