-- Agrega un proveedor (el número llega en 0); responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantProveedores.GrabarProveedor).
DROP PROCEDURE IF EXISTS sp_GrabarProveedor;
DELIMITER //
CREATE PROCEDURE sp_GrabarProveedor(IN pProveedor INT, IN pNombre VARCHAR(250), IN pRFC VARCHAR(13),
    IN pRegimenFiscal INT, IN pPermiteCredito BIT, IN pPlazoDelCredito INT, IN pPeriodoDeTiempo INT,
    IN pActivo BIT, IN pCalle VARCHAR(100), IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20),
    IN pPais VARCHAR(3), IN pEstado VARCHAR(3), IN pMunicipio VARCHAR(3), IN pColonia VARCHAR(100),
    IN pLocalidad VARCHAR(100), IN pReferencia VARCHAR(250), IN pCodigoPostal VARCHAR(5),
    IN pCelular VARCHAR(20), IN pTelefono1 VARCHAR(20), IN pTelefono2 VARCHAR(20),
    IN pPaginaWeb VARCHAR(100), IN peMail1 VARCHAR(100), IN peMail2 VARCHAR(100),
    IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI010PRV (Nombre, RFC, RegimenFiscal, `Permite credito`, `Plazo del credito`,
           `Periodo de tiempo`, Activo, Calle, NoExterior, NoInterior, Pais, Estado, Municipio, Colonia,
           Localidad, Referencia, `Codigo postal`, Movil, Telefono1, Telefono2, `Pagina Web`, eMail1,
           eMail2, Usuario, `Fecha de actualizacion`)
    VALUES (pNombre, pRFC, pRegimenFiscal, pPermiteCredito, IFNULL(pPlazoDelCredito, 0), pPeriodoDeTiempo,
            pActivo, pCalle, pNoExterior, pNoInterior, pPais, pEstado, pMunicipio, pColonia, pLocalidad,
            pReferencia, pCodigoPostal, pCelular, pTelefono1, pTelefono2, pPaginaWeb, peMail1, peMail2,
            pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
