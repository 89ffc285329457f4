-- Agrega un cliente con el número siguiente; responde Resultado = 'OK' y el Cliente asignado
-- (042 clsMantClientes.GrabarCliente, parámetros en su orden; 096 ucCliente, 049 ucGrupoOEmpresa).
DROP PROCEDURE IF EXISTS sp_GrabarCliente;
DELIMITER //
CREATE PROCEDURE sp_GrabarCliente(IN pRFC VARCHAR(20), IN pNombre VARCHAR(250), IN pRegimenDeCapital VARCHAR(60), IN pCalle VARCHAR(100),
    IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20), IN pColonia VARCHAR(100), IN pLocalidad VARCHAR(100),
    IN pReferencia VARCHAR(100), IN pMunicipio VARCHAR(10), IN pEstado VARCHAR(10), IN pPais VARCHAR(10),
    IN pCodigoPostal VARCHAR(10), IN pTelefono VARCHAR(30), IN pCelular VARCHAR(30), IN pemail1 VARCHAR(100),
    IN pemail2 VARCHAR(100), IN pLimiteDeCredito DECIMAL(18,2), IN pListaDePreciosAsignada INT, IN pActivo BIT,
    IN pEnviarPDF BIT, IN pEnviarXML BIT, IN pNumRegIdTrib VARCHAR(40), IN pRfcEmisorCtaOrd VARCHAR(20),
    IN pNomBancoOrdExt VARCHAR(100), IN pRegimenFiscal VARCHAR(5), IN pUsuario VARCHAR(30),
    IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE vCliente INT;
    SELECT COALESCE(MAX(Cliente), 0) + 1 INTO vCliente FROM AVI023CLI;
    INSERT INTO AVI023CLI (Cliente, RFC, Nombre, RegimenDeCapital, Calle, NoExterior, NoInterior, Colonia,
        Localidad, Referencia, Municipio, Estado, Pais, CodigoPostal, Telefono, Movil, `e-mail1`, `e-mail2`,
        `Limite de credito`, `Lista de precios asignada`, Activo, `Enviar factura por correo`,
        `Enviar XML por correo`, NumRegIdTrib, RfcEmisorCtaOrd, NomBancoOrdExt, ClaveRegimenFiscal, Usuario,
        `Fecha de actualizacion`)
    VALUES (vCliente, pRFC, pNombre, pRegimenDeCapital, pCalle, pNoExterior, pNoInterior, pColonia,
        pLocalidad, pReferencia, pMunicipio, pEstado, pPais, pCodigoPostal, pTelefono, pCelular, pemail1, pemail2,
        COALESCE(pLimiteDeCredito, 0), pListaDePreciosAsignada, COALESCE(pActivo, 1), COALESCE(pEnviarPDF, 1),
        COALESCE(pEnviarXML, 1), pNumRegIdTrib, pRfcEmisorCtaOrd, pNomBancoOrdExt, pRegimenFiscal, pUsuario,
        pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, vCliente AS Cliente;
END //
DELIMITER ;
