-- Actualiza una presentación; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantPresentaciones).
DROP PROCEDURE IF EXISTS sp_RegrabarPresentacion;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPresentacion(IN pPresentacion INT, IN pDescripcion VARCHAR(60), IN pPermiteFracciones BIT, IN pPermitirCambiarCantidadDeProducto BIT, IN pPermitirCambiarImporteDelProducto BIT, IN pPermitirCambiarDescripcionDelProducto BIT, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI009PRE WHERE Presentacion = pPresentacion) THEN
        UPDATE AVI009PRE
           SET Descripcion = pDescripcion, `Permite fracciones` = pPermiteFracciones, `Permitir cambiar cantidad de producto` = pPermitirCambiarCantidadDeProducto, `Permitir cambiar importe del producto` = pPermitirCambiarImporteDelProducto, `Permitir cambiar descripcion del producto` = pPermitirCambiarDescripcionDelProducto, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Presentacion = pPresentacion;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
