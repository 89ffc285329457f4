-- Marca vendidos los números de serie de las partidas de una venta registrada (042
-- clsMantNumDeSerie.ActualizaEstadoNDSxIdVenta; 056 ucCaja.RegistrarVenta).
DROP PROCEDURE IF EXISTS sp_ActualizaEstadoNDSxIdVenta;
DELIMITER //
CREATE PROCEDURE sp_ActualizaEstadoNDSxIdVenta(IN pIdVenta INT)
BEGIN
    UPDATE AVI014COMDSeries s
      JOIN VentasD d ON d.IdCompraE = s.IdCompraE AND d.IdCompraD = s.IdCompraD AND d.NumeroDeSerie = s.NumeroDeSerie
       SET s.Vendido = 1
     WHERE d.IdVentaE = pIdVenta;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
