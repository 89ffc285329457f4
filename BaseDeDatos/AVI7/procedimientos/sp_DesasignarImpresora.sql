-- Quita las impresoras asignadas a una caja (042 clsMantImpresoras.DesasignarImpresora; 040 ucCajas,
-- columna Quitar de la rejilla de impresoras); Resultado = 'OK' o 'NOK'. pImpresora es el renglón de
-- la rejilla contado desde 1; una caja guarda un solo juego de impresoras (el renglón 1).
DROP PROCEDURE IF EXISTS sp_DesasignarImpresora;
DELIMITER //
CREATE PROCEDURE sp_DesasignarImpresora(IN pAlmacen INT, IN pCaja INT, IN pImpresora INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI022CAJ
       SET ImpresoraTickets1 = NULL, ImpresoraTickets2 = NULL, ImpresoraDocumentos = NULL
     WHERE Almacen = pAlmacen AND Caja = pCaja;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
