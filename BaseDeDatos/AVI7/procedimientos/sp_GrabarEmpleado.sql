-- Agrega un empleado con los datos de su ficha; responde Resultado = 'OK' y el Empleado asignado,
-- o 'NOK' y 0 (042 clsMantEmpleados.GrabarEmpleado, 063 ucEmpleado). Su perfil de usuario, con
-- una plaza, queda como usuario del grupo de la plaza, sin contraseña: 046 frmLogin la pide en su
-- primer ingreso (un perfil que ya es usuario se deja como está).
DROP PROCEDURE IF EXISTS sp_GrabarEmpleado;
DELIMITER //
CREATE PROCEDURE sp_GrabarEmpleado(IN pNombre VARCHAR(60), IN pApellidoPaterno VARCHAR(60), IN pApellidoMaterno VARCHAR(60), IN pCalle VARCHAR(100), IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20), IN pPais VARCHAR(10), IN pEstado VARCHAR(10), IN pMunicipio VARCHAR(10), IN pColonia VARCHAR(100), IN pCodigoPostal INT, IN pTelefono VARCHAR(30), IN pCelular VARCHAR(30), IN pemail1 VARCHAR(100), IN pRFC VARCHAR(13), IN pCURP VARCHAR(18), IN pNSS VARCHAR(20), IN pLicencia VARCHAR(30), IN pVigenciaLicencia DATETIME, IN pFactorRH VARCHAR(10), IN pNotificarA VARCHAR(100), IN pTelefonoNotificar VARCHAR(30), IN pCelularNotificar VARCHAR(30), IN pAlmacen INT, IN pPlaza INT, IN pTipoEmpleado INT, IN pPorcentajeComision DECIMAL(9,4), IN pFechaIngreso DATETIME, IN pHorario INT, IN pActivo TINYINT, IN pFechaBaja DATETIME, IN pMotivoBaja VARCHAR(100), IN pPerfil VARCHAR(100))
BEGIN
    DECLARE vEmpleado INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Empleado;
    INSERT INTO AVI085EMP (Nombre, ApellidoPaterno, ApellidoMaterno, Calle, NoExterior, NoInterior, Pais, Estado, Municipio, Colonia, CodigoPostal, Telefono, Celular, email1, RFC, CURP, NSS, Licencia, VigenciaLicencia, FactorRH, NotificarA, TelefonoNotificar, CelularNotificar, Almacen, Plaza, TipoEmpleado, PorcentajeComision, FechaIngreso, Horario, Activo, FechaBaja, MotivoBaja, Perfil, `Fecha de actualizacion`)
    VALUES (pNombre, pApellidoPaterno, pApellidoMaterno, pCalle, pNoExterior, pNoInterior, pPais, pEstado, pMunicipio, pColonia, pCodigoPostal, pTelefono, pCelular, pemail1, pRFC, pCURP, pNSS, pLicencia, pVigenciaLicencia, pFactorRH, pNotificarA, pTelefonoNotificar, pCelularNotificar, pAlmacen, pPlaza, pTipoEmpleado, pPorcentajeComision, pFechaIngreso, pHorario, pActivo, pFechaBaja, pMotivoBaja, pPerfil, NOW());
    SET vEmpleado = LAST_INSERT_ID();
    INSERT IGNORE INTO AVI091USU (Grupo, Perfil, Nombre)
    SELECT Grupo, TRIM(pPerfil), CONCAT_WS(' ', pNombre, pApellidoPaterno, pApellidoMaterno) FROM AVI084PLA WHERE Plaza = pPlaza AND TRIM(pPerfil) <> '';
    SELECT 'OK' AS Resultado, vEmpleado AS Empleado;
END //
DELIMITER ;
