-- Graba las impresoras y la báscula elegidas para una caja (042 clsMantCajas.
-- RegistraDispositivosParaUnaCaja, 102 frmSeleccionarImpresora); una impresora "Ninguna" llega vacía.
DROP PROCEDURE IF EXISTS sp_GrabarDispositivosDeUnaCaja;
DELIMITER //
CREATE PROCEDURE sp_GrabarDispositivosDeUnaCaja(IN pAlmacen INT, IN pCaja INT,
    IN pImpresoraT1 VARCHAR(250), IN pEAITT BOOLEAN, IN pITT48 BOOLEAN, IN pITT58 BOOLEAN, IN pITT80 BOOLEAN, IN pITTMAC VARCHAR(30),
    IN pImpresoraT2 VARCHAR(250), IN pIEIMT BOOLEAN, IN pEAIMT BOOLEAN, IN pIMT48 BOOLEAN, IN pIMT58 BOOLEAN, IN pIMT80 BOOLEAN, IN pIMTMAC VARCHAR(30),
    IN pImpresoraD VARCHAR(250), IN pIDMAC VARCHAR(30), IN pUsarBascula BOOLEAN, IN pPuerto VARCHAR(30), IN pBaudRate INT,
    IN pDatos VARCHAR(10), IN pParidad VARCHAR(10), IN pHandshake VARCHAR(20))
BEGIN
    UPDATE AVI022CAJ
       SET ImpresoraTickets1 = NULLIF(pImpresoraT1, ''), EspecificarAnchoITT = pEAITT, ITT48 = pITT48, ITT58 = pITT58, ITT80 = pITT80, ITTMAC = pITTMAC,
           ImpresoraTickets2 = NULLIF(pImpresoraT2, ''), ImprimirEtiquetasIMT = pIEIMT, EspecificarAnchoIMT = pEAIMT,
           IMT48 = pIMT48, IMT58 = pIMT58, IMT80 = pIMT80, IMTMAC = pIMTMAC,
           ImpresoraDocumentos = NULLIF(pImpresoraD, ''), IDMAC = pIDMAC,
           UsarBascula = pUsarBascula, Puerto = pPuerto, BaudRate = COALESCE(pBaudRate, 0), Datos = pDatos, Paridad = pParidad, HandShake = pHandshake
     WHERE Almacen = pAlmacen AND Caja = pCaja;
    SELECT IF(EXISTS (SELECT 1 FROM AVI022CAJ WHERE Almacen = pAlmacen AND Caja = pCaja), 'OK', 'NOK') AS Resultado,
           '' AS Error;
END //
DELIMITER ;
