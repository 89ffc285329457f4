-- Actualiza una caja con todo lo que el control manda (042 clsCajas.RegrabarDatosCaja): indicadores,
-- política, series y consecutivos, las tres impresoras con sus membretes y leyendas, y la báscula.
-- Los folios de venta y de pagos llegan en 0 (el control no los lee) y no se tocan.
-- Resultado = 'OK' si existía, 'NOK' si no.
DROP PROCEDURE IF EXISTS sp_RegrabarCaja;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCaja(IN pAlmacen INT, IN pCaja INT,
                                 IN pMostrarCodigoDeProducto BOOLEAN, IN pUsarConsecutivoGeneral BOOLEAN,
                                 IN pFolioVenta INT, IN pFolioPagos INT, IN pIdPoliticaE INT,
                                 IN pLetraDeFacturas VARCHAR(10), IN pConsecutivoDeFacturas INT,
                                 IN pLetraDeComplementosDePago VARCHAR(10), IN pConsecutivoDeComplementosDePago INT,
                                 IN pLetraDeNotasDeCredito VARCHAR(10), IN pConsecutivoDeNotasDeCredito INT,
                                 IN pLetraDeTraslados VARCHAR(10), IN pConsecutivoDeTraslados INT,
                                 IN pLetraDeRetenciones VARCHAR(10), IN pConsecutivoDeRetenciones INT,
                                 IN pImpresoraTermicaTickets VARCHAR(250), IN pTipoDeImpresoraTT VARCHAR(30),
                                 IN pMembreteTT INT, IN pLeyendaTT INT, IN pEspecificarAnchoITT BOOLEAN,
                                 IN pITT48 BOOLEAN, IN pITT58 BOOLEAN, IN pITT80 BOOLEAN, IN pITTMAC VARCHAR(30),
                                 IN pImpresoraMatrizTickets VARCHAR(250), IN pTipoDeImpresoraMT VARCHAR(30),
                                 IN pMembreteMT INT, IN pLeyendaMT INT, IN pImprimirEtiquetasIMT BOOLEAN, IN pEspecificarAnchoIMT BOOLEAN,
                                 IN pIMT48 BOOLEAN, IN pIMT58 BOOLEAN, IN pIMT80 BOOLEAN, IN pIMTMAC VARCHAR(30),
                                 IN pImpresoraDocumentos VARCHAR(250), IN pTipoDeImpresoraD VARCHAR(30), IN pIDMAC VARCHAR(30),
                                 IN pUsarBascula BOOLEAN, IN pPuerto VARCHAR(30), IN pVendorId INT, IN pProductId INT,
                                 IN pBaudRate INT, IN pDatos VARCHAR(10), IN pStopBits INT, IN pParidad VARCHAR(10),
                                 IN pHandShake VARCHAR(20), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI022CAJ WHERE Almacen = pAlmacen AND Caja = pCaja) THEN
        UPDATE AVI022CAJ
           SET MostrarCodigoDeProducto = pMostrarCodigoDeProducto, UsarConsecutivoGeneral = pUsarConsecutivoGeneral,
               IdPoliticaE = pIdPoliticaE,
               LetraDeFacturas = pLetraDeFacturas, ConsecutivoDeFacturas = pConsecutivoDeFacturas,
               LetraDeComplementosDePago = pLetraDeComplementosDePago, ConsecutivoDeComplementosDePago = pConsecutivoDeComplementosDePago,
               LetraDeNotasDeCredito = pLetraDeNotasDeCredito, ConsecutivoDeNotasDeCredito = pConsecutivoDeNotasDeCredito,
               LetraDeTraslados = pLetraDeTraslados, ConsecutivoDeTraslados = pConsecutivoDeTraslados,
               LetraDeRetenciones = pLetraDeRetenciones, ConsecutivoDeRetenciones = pConsecutivoDeRetenciones,
               ImpresoraTickets1 = pImpresoraTermicaTickets, TipoDeImpresoraTT = pTipoDeImpresoraTT,
               MembreteTT = pMembreteTT, LeyendaTT = pLeyendaTT, EspecificarAnchoITT = pEspecificarAnchoITT,
               ITT48 = pITT48, ITT58 = pITT58, ITT80 = pITT80, ITTMAC = pITTMAC,
               ImpresoraTickets2 = pImpresoraMatrizTickets, TipoDeImpresoraMT = pTipoDeImpresoraMT,
               MembreteMT = pMembreteMT, LeyendaMT = pLeyendaMT, ImprimirEtiquetasIMT = pImprimirEtiquetasIMT,
               EspecificarAnchoIMT = pEspecificarAnchoIMT, IMT48 = pIMT48, IMT58 = pIMT58, IMT80 = pIMT80, IMTMAC = pIMTMAC,
               ImpresoraDocumentos = pImpresoraDocumentos, TipoDeImpresoraD = pTipoDeImpresoraD, IDMAC = pIDMAC,
               UsarBascula = pUsarBascula, Puerto = pPuerto, VendorId = pVendorId, ProductId = pProductId,
               BaudRate = pBaudRate, Datos = pDatos, StopBits = pStopBits, Paridad = pParidad, HandShake = pHandShake,
               Usuario = pUsuario, FechaDeActualizacion = pFechaDeActualizacion
         WHERE Almacen = pAlmacen AND Caja = pCaja;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
