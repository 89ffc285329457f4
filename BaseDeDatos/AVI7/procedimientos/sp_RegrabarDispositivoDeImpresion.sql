-- Graba las impresoras elegidas para una caja; Resultado = 'OK' o 'NOK'
-- (042 clsCajas.RegrabarDispositivoDeImpresion).
DROP PROCEDURE IF EXISTS sp_RegrabarDispositivoDeImpresion;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDispositivoDeImpresion(IN pAlmacen INT, IN pCaja INT, IN pImpresoraTermicaTickets VARCHAR(250),
                                                   IN pImpresoraMatrizTickets VARCHAR(250), IN pImpresoraDocumentos VARCHAR(250))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI022CAJ
       SET ImpresoraTickets1 = pImpresoraTermicaTickets, ImpresoraTickets2 = pImpresoraMatrizTickets,
           ImpresoraDocumentos = pImpresoraDocumentos
     WHERE Almacen = pAlmacen AND Caja = pCaja;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
