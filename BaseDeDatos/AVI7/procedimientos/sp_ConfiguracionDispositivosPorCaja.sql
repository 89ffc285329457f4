-- Las impresoras y la báscula de una caja (042 clsMantCajas.BuscarDispositivosPorCaja, 102
-- frmSeleccionarImpresora).
DROP PROCEDURE IF EXISTS sp_ConfiguracionDispositivosPorCaja;
DELIMITER //
CREATE PROCEDURE sp_ConfiguracionDispositivosPorCaja(IN pAlmacen INT, IN pCaja INT)
BEGIN
    SELECT Almacen, Caja, ImpresoraTickets1, EspecificarAnchoITT, ITT48, ITT58, ITT80, ITTMAC,
           ImpresoraTickets2, ImprimirEtiquetasIMT, EspecificarAnchoIMT, IMT48, IMT58, IMT80, IMTMAC,
           ImpresoraDocumentos, IDMAC, UsarBascula, Puerto, BaudRate, Datos, Paridad, HandShake
      FROM AVI022CAJ
     WHERE Almacen = pAlmacen AND Caja = pCaja;
END //
DELIMITER ;
