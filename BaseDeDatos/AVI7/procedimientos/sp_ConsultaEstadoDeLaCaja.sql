-- La apertura de una caja en un día, con su fondo e incrementos (042 clsMantCajas.ConsultaEstadoDeLaCaja,
-- 102 ucFondoDeCaja); sin fila, la caja no se ha abierto ese día.
DROP PROCEDURE IF EXISTS sp_ConsultaEstadoDeLaCaja;
DELIMITER //
CREATE PROCEDURE sp_ConsultaEstadoDeLaCaja(IN pAlmacen INT, IN pCaja INT, IN pFechaDeOperacion DATE)
BEGIN
    SELECT Almacen, Caja, FechaDeOperacion AS `Fecha de operacion`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeOperacion) AS DATETIME) AS `Hora de operacion`,
           EfectivoAlIniciarElDia AS `Efectivo al iniciar el dia`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento1) AS DATETIME) AS `Hora de incremento 1`, ImporteDeIncremento1 AS `Importe de incremento 1`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento2) AS DATETIME) AS `Hora de incremento 2`, ImporteDeIncremento2 AS `Importe de incremento 2`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento3) AS DATETIME) AS `Hora de incremento 3`, ImporteDeIncremento3 AS `Importe de incremento 3`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento4) AS DATETIME) AS `Hora de incremento 4`, ImporteDeIncremento4 AS `Importe de incremento 4`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento5) AS DATETIME) AS `Hora de incremento 5`, ImporteDeIncremento5 AS `Importe de incremento 5`,
           CAST(CONCAT(FechaDeOperacion, ' ', HoraDeIncremento6) AS DATETIME) AS `Hora de incremento 6`, ImporteDeIncremento6 AS `Importe de incremento 6`,
           CajaCerrada AS `Caja cerrada`
      FROM AperturasDeCaja
     WHERE Almacen = pAlmacen AND Caja = pCaja AND FechaDeOperacion = pFechaDeOperacion;
END //
DELIMITER ;
