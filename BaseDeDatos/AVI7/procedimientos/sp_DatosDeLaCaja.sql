-- Datos de una caja de un almacén (040 ucCajas por 042 clsALVIVIO.clsCajas.ConsultaDatosCaja).
DROP PROCEDURE IF EXISTS sp_DatosDeLaCaja;
DELIMITER //
CREATE PROCEDURE sp_DatosDeLaCaja(IN pAlmacen INT, IN pCaja INT)
BEGIN
    SELECT * FROM AVI022CAJ WHERE Almacen = pAlmacen AND Caja = pCaja;
END //
DELIMITER ;
