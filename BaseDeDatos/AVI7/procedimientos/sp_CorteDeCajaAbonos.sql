-- Los abonos a ventas a crédito cobrados en una caja en un día (042 clsDSCorteDeCaja, tabla
-- Abonos de 060 ucCorteDeCaja): el monto del abono, lo pagado por todas sus formas y el cambio.
DROP PROCEDURE IF EXISTS sp_CorteDeCajaAbonos;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaAbonos(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT IdVentaE, IdAbonoE, DATE(MIN(FechaPago)) AS FechaCobro, MIN(FechaPago) AS FechaPago, 0 AS DiasVencidos,
           MAX(Monto) AS Abono, MAX(MontoMN) AS AbonoMN, SUM(Pagado) AS Pagado, SUM(PagadoMN) AS PagadoMN,
           SUM(Pagado) - MAX(Monto) AS Cambio, SUM(PagadoMN) - MAX(MontoMN) AS CambioMN
      FROM Pagos
     WHERE IdAbonoE > 0 AND Almacen = pAlmacen AND Caja = pCaja AND DATE(FechaPago) = pFecha
     GROUP BY IdVentaE, IdAbonoE
     ORDER BY IdVentaE, IdAbonoE;
END //
DELIMITER ;
