-- Graba las impresoras y la báscula elegidas para un cotizador (042 clsMantCotizadores.
-- RegistraDispositivosParaUnCotizador, 081 frmSeleccionarImpresora); una impresora "Ninguna" llega vacía.
DROP PROCEDURE IF EXISTS sp_GrabarDispositivosDeUnCotizador;
DELIMITER //
CREATE PROCEDURE sp_GrabarDispositivosDeUnCotizador(IN pAlmacen INT, IN pCotizador INT,
    IN pImpresoraT1 VARCHAR(250), IN pTipoDeImpresoraTT VARCHAR(30), IN pEAITT BOOLEAN, IN pITT48 BOOLEAN, IN pITT58 BOOLEAN, IN pITT80 BOOLEAN, IN pITTMAC VARCHAR(30),
    IN pImpresoraT2 VARCHAR(250), IN pTipoDeImpresoraMT VARCHAR(30), IN pIEIMT BOOLEAN, IN pEAIMT BOOLEAN, IN pIMT48 BOOLEAN, IN pIMT58 BOOLEAN, IN pIMT80 BOOLEAN, IN pIMTMAC VARCHAR(30),
    IN pImpresoraD VARCHAR(250), IN pTipoDeImpresoraD VARCHAR(30), IN pIDMAC VARCHAR(30),
    IN pUsarBascula BOOLEAN, IN pVendorId INT, IN pProductId INT, IN pPuerto VARCHAR(30), IN pBaudRate INT,
    IN pDatos VARCHAR(10), IN pStopBits INT, IN pParidad VARCHAR(10), IN pHandshake VARCHAR(20))
BEGIN
    UPDATE AVI024COT
       SET ImpresoraTickets1 = NULLIF(pImpresoraT1, ''), TipoDeImpresoraTT = pTipoDeImpresoraTT, EspecificarAnchoITT = pEAITT,
           ITT48 = pITT48, ITT58 = pITT58, ITT80 = pITT80, ITTMAC = pITTMAC,
           ImpresoraTickets2 = NULLIF(pImpresoraT2, ''), TipoDeImpresoraMT = pTipoDeImpresoraMT, ImprimirEtiquetasIMT = pIEIMT,
           EspecificarAnchoIMT = pEAIMT, IMT48 = pIMT48, IMT58 = pIMT58, IMT80 = pIMT80, IMTMAC = pIMTMAC,
           ImpresoraDocumentos = NULLIF(pImpresoraD, ''), TipoDeImpresoraD = pTipoDeImpresoraD, IDMAC = pIDMAC,
           UsarBascula = pUsarBascula, VendorId = COALESCE(pVendorId, 0), ProductId = COALESCE(pProductId, 0), Puerto = pPuerto,
           BaudRate = COALESCE(pBaudRate, 0), Datos = pDatos, StopBits = COALESCE(pStopBits, 0), Paridad = pParidad, HandShake = pHandshake
     WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
    SELECT IF(EXISTS (SELECT 1 FROM AVI024COT WHERE Almacen = pAlmacen AND Cotizador = pCotizador), 'OK', 'NOK') AS Resultado,
           '' AS Error;
END //
DELIMITER ;
