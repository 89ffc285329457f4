-- Cambia los datos de un cliente; responde Resultado = 'OK', o 'NOK' si no existe
-- (042 clsMantClientes.RegrabarDatosCliente, parámetros en su orden).
DROP PROCEDURE IF EXISTS sp_RegrabarCliente;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCliente(IN pCliente INT, IN pRFC VARCHAR(20), IN pNombre VARCHAR(250), IN pRegimenDeCapital VARCHAR(60), IN pCalle VARCHAR(100),
    IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20), IN pColonia VARCHAR(100), IN pLocalidad VARCHAR(100),
    IN pReferencia VARCHAR(100), IN pMunicipio VARCHAR(10), IN pEstado VARCHAR(10), IN pPais VARCHAR(10),
    IN pCodigoPostal VARCHAR(10), IN pTelefono VARCHAR(30), IN pCelular VARCHAR(30), IN pemail1 VARCHAR(100),
    IN pemail2 VARCHAR(100), IN pLimiteDeCredito DECIMAL(18,2), IN pListaDePreciosAsignada INT, IN pActivo BIT,
    IN pEnviarPDF BIT, IN pEnviarXML BIT, IN pNumRegIdTrib VARCHAR(40), IN pRfcEmisorCtaOrd VARCHAR(20),
    IN pNomBancoOrdExt VARCHAR(100), IN pRegimenFiscal VARCHAR(5), IN pUsuario VARCHAR(30),
    IN pFechaDeActualizacion DATETIME)
BEGIN
    UPDATE AVI023CLI
       SET RFC = pRFC, Nombre = pNombre, RegimenDeCapital = pRegimenDeCapital, Calle = pCalle,
           NoExterior = pNoExterior, NoInterior = pNoInterior, Colonia = pColonia, Localidad = pLocalidad,
           Referencia = pReferencia, Municipio = pMunicipio, Estado = pEstado, Pais = pPais,
           CodigoPostal = pCodigoPostal, Telefono = pTelefono, Movil = pCelular, `e-mail1` = pemail1,
           `e-mail2` = pemail2, `Limite de credito` = COALESCE(pLimiteDeCredito, 0),
           `Lista de precios asignada` = pListaDePreciosAsignada, Activo = COALESCE(pActivo, 1),
           `Enviar factura por correo` = COALESCE(pEnviarPDF, 1), `Enviar XML por correo` = COALESCE(pEnviarXML, 1),
           NumRegIdTrib = pNumRegIdTrib, RfcEmisorCtaOrd = pRfcEmisorCtaOrd, NomBancoOrdExt = pNomBancoOrdExt,
           ClaveRegimenFiscal = pRegimenFiscal, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
     WHERE Cliente = pCliente;
    SELECT IF(ROW_COUNT() > 0 OR EXISTS (SELECT 1 FROM AVI023CLI WHERE Cliente = pCliente), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
