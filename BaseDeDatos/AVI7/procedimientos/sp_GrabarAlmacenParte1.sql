-- Datos generales del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte1).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte1;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte1(IN pAlmacen INT, IN pLogotipo LONGBLOB, IN pRFC VARCHAR(13), IN pRegimenDeCapital VARCHAR(100), IN pNombre VARCHAR(250),
    IN pCalle VARCHAR(250), IN pNoExterior VARCHAR(50), IN pNoInterior VARCHAR(50), IN pColonia VARCHAR(250), IN pLocalidad VARCHAR(250),
    IN pReferencia VARCHAR(250), IN pMunicipio VARCHAR(250), IN pEstado VARCHAR(250), IN pPais VARCHAR(3), IN pCodigoPostal VARCHAR(5),
    IN pTelefonoUno VARCHAR(50), IN pTelefonoDos VARCHAR(50), IN pFax VARCHAR(50), IN pPrefijo VARCHAR(10), IN pObservaciones VARCHAR(500),
    IN pResponsable VARCHAR(250), IN pPaginaWeb VARCHAR(250), IN peMail1 VARCHAR(250), IN peMail2 VARCHAR(250), IN pActivo BOOLEAN,
    IN pEmisor BOOLEAN, IN pExpedidor BOOLEAN, IN pAlmacenExpedidor INT, IN pFechaDeInicio DATETIME, IN pUsuario VARCHAR(30),
    IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET Logotipo = pLogotipo, RFC = pRFC, RegimenDeCapital = pRegimenDeCapital, Nombre = pNombre, Calle = pCalle,
           noExterior = pNoExterior, noInterior = pNoInterior, Colonia = pColonia, Localidad = pLocalidad, Referencia = pReferencia,
           Municipio = pMunicipio, Estado = pEstado, Pais = pPais, CodigoPostal = pCodigoPostal, Telefono = pTelefonoUno,
           TelefonoDos = pTelefonoDos, Fax = pFax, Prefijo = pPrefijo, Observaciones = pObservaciones, Responsable = pResponsable,
           PaginaWeb = pPaginaWeb, eMail1 = peMail1, eMail2 = peMail2, Activo = pActivo, Emisor = pEmisor, Expedidor = pExpedidor,
           AlmacenExpedidor = pAlmacenExpedidor, FechaDeInicio = pFechaDeInicio, Usuario = pUsuario, FechaDeActualizacion = pFechaDeActualizacion
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
