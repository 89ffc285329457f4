-- Actualiza el encabezado de un inventario físico; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantInventarios.RegrabarDatosInventario; 085 ucInventario).
DROP PROCEDURE IF EXISTS sp_RegrabaInventarioE;
DELIMITER //
CREATE PROCEDURE sp_RegrabaInventarioE(IN pIdInventarioE INT, IN pAlmacen INT, IN pFecha DATETIME,
                                       IN pDescripcion VARCHAR(250), IN pTipoDeInventario CHAR(2),
                                       IN pUsuarioApertura VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI016INVE WHERE IdInventarioE = pIdInventarioE) THEN
        UPDATE AVI016INVE
           SET Almacen = pAlmacen, Fecha = pFecha, Descripcion = pDescripcion,
               TipoDeInventario = pTipoDeInventario, UsuarioDeApertura = pUsuarioApertura,
               `Fecha de actualizacion` = NOW()
         WHERE IdInventarioE = pIdInventarioE;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
