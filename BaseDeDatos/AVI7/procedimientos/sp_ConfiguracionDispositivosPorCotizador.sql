-- Las impresoras y la báscula de un cotizador (042 clsMantCotizadores.BuscarDispositivosPorCotizador; 081
-- frmSeleccionarImpresora, desde el botón de impresoras de Ventas > Cotizar).
DROP PROCEDURE IF EXISTS sp_ConfiguracionDispositivosPorCotizador;
DELIMITER //
CREATE PROCEDURE sp_ConfiguracionDispositivosPorCotizador(IN pAlmacen INT, IN pCotizador INT)
BEGIN
    SELECT Almacen, Cotizador, ImpresoraTickets1, TipoDeImpresoraTT, EspecificarAnchoITT, ITT48, ITT58, ITT80, ITTMAC,
           ImpresoraTickets2, TipoDeImpresoraMT, ImprimirEtiquetasIMT, EspecificarAnchoIMT, IMT48, IMT58, IMT80, IMTMAC,
           ImpresoraDocumentos, TipoDeImpresoraD, IDMAC, UsarBascula, VendorId, ProductId, Puerto, BaudRate, Datos,
           StopBits, Paridad, HandShake
      FROM AVI024COT
     WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
END //
DELIMITER ;
