-- Graba (alta o cambio) el membrete, la leyenda y las impresoras de las notas de crédito de un almacén;
-- Resultado = 'OK', o 'NOK' si falla (042 clsMantNDCCliente.ActualizarMyLNDC).
DROP PROCEDURE IF EXISTS sp_ActualizarNDCXAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ActualizarNDCXAlmacen(IN pAlmacen INT, IN pMembrete INT, IN pLeyenda INT,
    IN pITT VARCHAR(250), IN pEAITT BOOLEAN, IN pITT48 BOOLEAN, IN pITT58 BOOLEAN, IN pITT80 BOOLEAN,
    IN pIMT VARCHAR(250), IN pIEIMT BOOLEAN, IN pEAIMT BOOLEAN, IN pIMT48 BOOLEAN, IN pIMT58 BOOLEAN, IN pIMT80 BOOLEAN,
    IN pID VARCHAR(250), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO ConfiguracionNDC (Almacen, IdMembreteNDC, IdLeyendaNDC, ImpresoraTermicaTickets, EspecificarAnchoITT,
        ITT48, ITT58, ITT80, ImpresoraMatrizTickets, ImprimirEtiquetasIMT, EspecificarAnchoIMT, IMT48, IMT58, IMT80,
        ImpresoraDocumentos, Usuario, FechaDeActualizacion)
    VALUES (pAlmacen, pMembrete, pLeyenda, pITT, pEAITT, pITT48, pITT58, pITT80, pIMT, pIEIMT, pEAIMT, pIMT48, pIMT58, pIMT80,
        pID, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
