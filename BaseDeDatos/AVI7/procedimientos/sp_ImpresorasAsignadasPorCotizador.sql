-- Las impresoras asignadas a un cotizador (042 clsMantImpresoras.ListaDeImpresorasAsignadasCotizador).
DROP PROCEDURE IF EXISTS sp_ImpresorasAsignadasPorCotizador;
DELIMITER //
CREATE PROCEDURE sp_ImpresorasAsignadasPorCotizador(IN pAlmacen INT, IN pCotizador INT)
BEGIN
    SELECT ImpresoraTickets1, ImpresoraTickets2, ImpresoraDocumentos
      FROM AVI024COT
     WHERE Almacen = pAlmacen AND Cotizador = pCotizador;
END //
DELIMITER ;
