-- Abre una caja en un día con su fondo inicial (042 clsMantCajas.AbrirCaja, 102 ucFondoDeCaja).
-- Una caja ya abierta ese día no se abre de nuevo: responde NOK.
DROP PROCEDURE IF EXISTS sp_AbrirCaja;
DELIMITER //
CREATE PROCEDURE sp_AbrirCaja(IN pAlmacen INT, IN pCaja INT, IN pFechaDeOperacion DATE, IN pHoraDeOperacion TIME,
    IN pEfectivo DECIMAL(18,2), IN pH1 TIME, IN pI1 DECIMAL(18,2), IN pH2 TIME, IN pI2 DECIMAL(18,2),
    IN pH3 TIME, IN pI3 DECIMAL(18,2), IN pH4 TIME, IN pI4 DECIMAL(18,2), IN pH5 TIME, IN pI5 DECIMAL(18,2),
    IN pH6 TIME, IN pI6 DECIMAL(18,2), IN pCajaCerrada BOOLEAN, IN pFechaDeCierre DATE, IN pHoraDeCierre TIME)
BEGIN
    IF EXISTS (SELECT 1 FROM AperturasDeCaja WHERE Almacen = pAlmacen AND Caja = pCaja AND FechaDeOperacion = pFechaDeOperacion) THEN
        SELECT 'NOK' AS Resultado;
    ELSE
        INSERT INTO AperturasDeCaja (Almacen, Caja, FechaDeOperacion, HoraDeOperacion, EfectivoAlIniciarElDia,
            HoraDeIncremento1, ImporteDeIncremento1, HoraDeIncremento2, ImporteDeIncremento2, HoraDeIncremento3, ImporteDeIncremento3,
            HoraDeIncremento4, ImporteDeIncremento4, HoraDeIncremento5, ImporteDeIncremento5, HoraDeIncremento6, ImporteDeIncremento6,
            CajaCerrada, FechaDeCierre, HoraDeCierre)
        VALUES (pAlmacen, pCaja, pFechaDeOperacion, pHoraDeOperacion, pEfectivo, pH1, pI1, pH2, pI2, pH3, pI3,
            pH4, pI4, pH5, pI5, pH6, pI6, COALESCE(pCajaCerrada, 0), pFechaDeCierre, pHoraDeCierre);
        SELECT 'OK' AS Resultado;
    END IF;
END //
DELIMITER ;
