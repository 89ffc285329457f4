-- Actualiza un proveedor; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantProveedores.RegrabarProveedor).
DROP PROCEDURE IF EXISTS sp_RegrabarProveedor;
DELIMITER //
CREATE PROCEDURE sp_RegrabarProveedor(IN pProveedor INT, IN pNombre VARCHAR(250), IN pRFC VARCHAR(13),
    IN pRegimenFiscal INT, IN pPermiteCredito BIT, IN pPlazoDelCredito INT, IN pPeriodoDeTiempo INT,
    IN pActivo BIT, IN pCalle VARCHAR(100), IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20),
    IN pPais VARCHAR(3), IN pEstado VARCHAR(3), IN pMunicipio VARCHAR(3), IN pColonia VARCHAR(100),
    IN pLocalidad VARCHAR(100), IN pReferencia VARCHAR(250), IN pCodigoPostal VARCHAR(5),
    IN pCelular VARCHAR(20), IN pTelefono1 VARCHAR(20), IN pTelefono2 VARCHAR(20),
    IN pPaginaWeb VARCHAR(100), IN peMail1 VARCHAR(100), IN peMail2 VARCHAR(100),
    IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI010PRV WHERE Proveedor = pProveedor) THEN
        UPDATE AVI010PRV
           SET Nombre = pNombre, RFC = pRFC, RegimenFiscal = pRegimenFiscal, `Permite credito` = pPermiteCredito,
               `Plazo del credito` = IFNULL(pPlazoDelCredito, 0), `Periodo de tiempo` = pPeriodoDeTiempo,
               Activo = pActivo, Calle = pCalle, NoExterior = pNoExterior, NoInterior = pNoInterior,
               Pais = pPais, Estado = pEstado, Municipio = pMunicipio, Colonia = pColonia,
               Localidad = pLocalidad, Referencia = pReferencia, `Codigo postal` = pCodigoPostal,
               Movil = pCelular, Telefono1 = pTelefono1, Telefono2 = pTelefono2, `Pagina Web` = pPaginaWeb,
               eMail1 = peMail1, eMail2 = peMail2, Usuario = pUsuario,
               `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Proveedor = pProveedor;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
