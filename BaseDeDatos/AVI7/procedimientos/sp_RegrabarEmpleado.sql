-- Cambia los datos de la ficha de un empleado; responde Resultado = 'OK' o 'NOK'
-- (042 clsMantEmpleados.RegrabarDatosEmpleado, 063 ucEmpleado). Su perfil de usuario, con una
-- plaza, queda como usuario del grupo de la plaza, como en sp_GrabarEmpleado (un perfil que ya es
-- usuario, el del administrador también, se deja como está).
DROP PROCEDURE IF EXISTS sp_RegrabarEmpleado;
DELIMITER //
CREATE PROCEDURE sp_RegrabarEmpleado(IN pEmpleado INT, IN pNombre VARCHAR(60), IN pApellidoPaterno VARCHAR(60), IN pApellidoMaterno VARCHAR(60), IN pCalle VARCHAR(100), IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20), IN pPais VARCHAR(10), IN pEstado VARCHAR(10), IN pMunicipio VARCHAR(10), IN pColonia VARCHAR(100), IN pCodigoPostal INT, IN pTelefono VARCHAR(30), IN pCelular VARCHAR(30), IN pemail1 VARCHAR(100), IN pRFC VARCHAR(13), IN pCURP VARCHAR(18), IN pNSS VARCHAR(20), IN pLicencia VARCHAR(30), IN pVigenciaLicencia DATETIME, IN pFactorRH VARCHAR(10), IN pNotificarA VARCHAR(100), IN pTelefonoNotificar VARCHAR(30), IN pCelularNotificar VARCHAR(30), IN pAlmacen INT, IN pPlaza INT, IN pTipoEmpleado INT, IN pPorcentajeComision DECIMAL(9,4), IN pFechaIngreso DATETIME, IN pHorario INT, IN pActivo TINYINT, IN pFechaBaja DATETIME, IN pMotivoBaja VARCHAR(100), IN pPerfil VARCHAR(100))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI085EMP SET Nombre = pNombre, ApellidoPaterno = pApellidoPaterno, ApellidoMaterno = pApellidoMaterno, Calle = pCalle, NoExterior = pNoExterior, NoInterior = pNoInterior, Pais = pPais, Estado = pEstado, Municipio = pMunicipio, Colonia = pColonia, CodigoPostal = pCodigoPostal, Telefono = pTelefono, Celular = pCelular, email1 = pemail1, RFC = pRFC, CURP = pCURP, NSS = pNSS, Licencia = pLicencia, VigenciaLicencia = pVigenciaLicencia, FactorRH = pFactorRH, NotificarA = pNotificarA, TelefonoNotificar = pTelefonoNotificar, CelularNotificar = pCelularNotificar, Almacen = pAlmacen, Plaza = pPlaza, TipoEmpleado = pTipoEmpleado, PorcentajeComision = pPorcentajeComision, FechaIngreso = pFechaIngreso, Horario = pHorario, Activo = pActivo, FechaBaja = pFechaBaja, MotivoBaja = pMotivoBaja, Perfil = pPerfil, `Fecha de actualizacion` = NOW()
     WHERE Empleado = pEmpleado;
    INSERT IGNORE INTO AVI091USU (Grupo, Perfil, Nombre)
    SELECT Grupo, TRIM(pPerfil), CONCAT_WS(' ', pNombre, pApellidoPaterno, pApellidoMaterno) FROM AVI084PLA WHERE Plaza = pPlaza AND TRIM(pPerfil) <> '';
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
