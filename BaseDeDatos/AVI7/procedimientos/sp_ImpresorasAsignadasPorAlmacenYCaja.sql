-- Las impresoras asignadas a una caja (042 clsMantImpresoras.ListaDeImpresorasAsignadasCaja).
DROP PROCEDURE IF EXISTS sp_ImpresorasAsignadasPorAlmacenYCaja;
DELIMITER //
CREATE PROCEDURE sp_ImpresorasAsignadasPorAlmacenYCaja(IN pAlmacen INT, IN pCaja INT)
BEGIN
    SELECT ImpresoraTickets1, ImpresoraTickets2, ImpresoraDocumentos
      FROM AVI022CAJ
     WHERE Almacen = pAlmacen AND Caja = pCaja;
END //
DELIMITER ;
