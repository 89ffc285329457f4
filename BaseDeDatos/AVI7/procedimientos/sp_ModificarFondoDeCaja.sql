-- Los incrementos del fondo de una caja abierta en un día (042 clsMantCajas.ModificarFondoDeCaja,
-- 102 ucFondoDeCaja).
DROP PROCEDURE IF EXISTS sp_ModificarFondoDeCaja;
DELIMITER //
CREATE PROCEDURE sp_ModificarFondoDeCaja(IN pAlmacen INT, IN pCaja INT, IN pFechaDeOperacion DATE,
    IN pH1 TIME, IN pI1 DECIMAL(18,2), IN pH2 TIME, IN pI2 DECIMAL(18,2), IN pH3 TIME, IN pI3 DECIMAL(18,2),
    IN pH4 TIME, IN pI4 DECIMAL(18,2), IN pH5 TIME, IN pI5 DECIMAL(18,2), IN pH6 TIME, IN pI6 DECIMAL(18,2))
BEGIN
    UPDATE AperturasDeCaja
       SET HoraDeIncremento1 = pH1, ImporteDeIncremento1 = pI1, HoraDeIncremento2 = pH2, ImporteDeIncremento2 = pI2,
           HoraDeIncremento3 = pH3, ImporteDeIncremento3 = pI3, HoraDeIncremento4 = pH4, ImporteDeIncremento4 = pI4,
           HoraDeIncremento5 = pH5, ImporteDeIncremento5 = pI5, HoraDeIncremento6 = pH6, ImporteDeIncremento6 = pI6
     WHERE Almacen = pAlmacen AND Caja = pCaja AND FechaDeOperacion = pFechaDeOperacion;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
