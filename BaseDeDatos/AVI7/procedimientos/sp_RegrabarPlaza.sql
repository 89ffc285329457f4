-- Actualiza una plaza; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantPlazas.RegrabarPlaza).
DROP PROCEDURE IF EXISTS sp_RegrabarPlaza;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPlaza(IN pAlmacen INT, IN pPlaza INT, IN pDescripcion VARCHAR(60), IN pGrupo INT, IN pTipoEmpleado INT,
    IN pNivel VARCHAR(10), IN pCodigo VARCHAR(20), IN pSueldo DECIMAL(18,2), IN pComision DECIMAL(9,2),
    IN pFechaCreacion DATETIME, IN pHorario INT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI084PLA WHERE Almacen = pAlmacen AND Plaza = pPlaza) THEN
        UPDATE AVI084PLA SET Descripcion = pDescripcion, Grupo = pGrupo, TipoEmpleado = pTipoEmpleado, Nivel = pNivel,
               Codigo = pCodigo, Sueldo = pSueldo, PorcentajeComision = pComision, FechaCreacion = pFechaCreacion,
               Horario = pHorario, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
         WHERE Almacen = pAlmacen AND Plaza = pPlaza;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
