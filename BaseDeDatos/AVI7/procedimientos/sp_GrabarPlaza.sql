-- Agrega una plaza a un almacén; Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantPlazas.GrabarPlaza).
DROP PROCEDURE IF EXISTS sp_GrabarPlaza;
DELIMITER //
CREATE PROCEDURE sp_GrabarPlaza(IN pAlmacen INT, IN pDescripcion VARCHAR(60), IN pGrupo INT, IN pTipoEmpleado INT,
    IN pNivel VARCHAR(10), IN pCodigo VARCHAR(20), IN pSueldo DECIMAL(18,2), IN pComision DECIMAL(9,2),
    IN pFechaCreacion DATETIME, IN pHorario INT, IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI084PLA (Almacen, Descripcion, Grupo, TipoEmpleado, Nivel, Codigo, Sueldo, PorcentajeComision,
                           FechaCreacion, Horario, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacen, pDescripcion, pGrupo, pTipoEmpleado, pNivel, pCodigo, pSueldo, pComision, pFechaCreacion,
            pHorario, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
