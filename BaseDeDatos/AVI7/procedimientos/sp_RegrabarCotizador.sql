-- Actualiza un cotizador con todo lo que el control manda (042 clsCotizadores.RegrabarDatosCotizador):
-- indicadores, folio, las tres impresoras con sus membretes y leyendas, y la báscula.
-- Resultado = 'OK' si existía, 'NOK' si no.
DROP PROCEDURE IF EXISTS sp_RegrabarCotizador;
DELIMITER //
CREATE PROCEDURE sp_RegrabarCotizador(IN pAlmacen INT, IN pCotizador INT, IN pMostrarCodigoDeProducto BOOLEAN,
                                      IN pFolioCotizacion INT, IN pUsarConsecutivoGeneral BOOLEAN,
                                      IN pImpresoraTermicaTickets VARCHAR(250), IN pTipoDeImpresoraTT VARCHAR(30),
                                      IN pMembreteTT INT, IN pLeyendaTT INT, IN pEspecificarAnchoITT BOOLEAN,
                                      IN pITT48 BOOLEAN, IN pITT58 BOOLEAN, IN pITT80 BOOLEAN, IN pITTMAC VARCHAR(30),
                                      IN pImpresoraMatrizTickets VARCHAR(250), IN pTipoDeImpresoraMT VARCHAR(30),
                                      IN pMembreteMT INT, IN pLeyendaMT INT, IN pImprimirEtiquetasIMT BOOLEAN, IN pEspecificarAnchoIMT BOOLEAN,
                                      IN pIMT48 BOOLEAN, IN pIMT58 BOOLEAN, IN pIMT80 BOOLEAN, IN pIMTMAC VARCHAR(30),
                                      IN pImpresoraDocumentos VARCHAR(250), IN pTipoDeImpresoraD VARCHAR(30), IN pIDMAC VARCHAR(30),
                                      IN pUsarBascula BOOLEAN, IN pPuerto VARCHAR(30), IN pBaudRate INT, IN pDatos VARCHAR(10),
                                      IN pParidad VARCHAR(10), IN pHandShake VARCHAR(20),
                                      IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI024COT WHERE Almacen = pAlmacen AND Cotizador = pCotizador) THEN
        UPDATE AVI024COT
           SET MostrarCodigoDeProducto = pMostrarCodigoDeProducto, FolioCotizacion = pFolioCotizacion,
               UsarConsecutivoGeneral = pUsarConsecutivoGeneral,
               ImpresoraTickets1 = pImpresoraTermicaTickets, TipoDeImpresoraTT = pTipoDeImpresoraTT,
               MembreteTT = pMembreteTT, LeyendaTT = pLeyendaTT, EspecificarAnchoITT = pEspecificarAnchoITT,
               ITT48 = pITT48, ITT58 = pITT58, ITT80 = pITT80, ITTMAC = pITTMAC,
               ImpresoraTickets2 = pImpresoraMatrizTickets, TipoDeImpresoraMT = pTipoDeImpresoraMT,
               MembreteMT = pMembreteMT, LeyendaMT = pLeyendaMT, ImprimirEtiquetasIMT = pImprimirEtiquetasIMT,
               EspecificarAnchoIMT = pEspecificarAnchoIMT, IMT48 = pIMT48, IMT58 = pIMT58, IMT80 = pIMT80, IMTMAC = pIMTMAC,
               ImpresoraDocumentos = pImpresoraDocumentos, TipoDeImpresoraD = pTipoDeImpresoraD, IDMAC = pIDMAC,
               UsarBascula = pUsarBascula, Puerto = pPuerto, BaudRate = pBaudRate, Datos = pDatos,
               Paridad = pParidad, HandShake = pHandShake,
               Usuario = pUsuario, FechaDeActualizacion = pFechaDeActualizacion
         WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
