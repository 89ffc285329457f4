-- Los impuestos retenidos (R) o trasladados (T) de una lista en una partida de compra, con la
-- clave del impuesto del SAT y su tasa, también como el valor máximo (en porcentaje) con el que 095 la
-- busca (042 clsMantImpuestos.ConsultaImpuestosPorIdCompraEyDListaTDI;
-- 095 ucCapturarPrecios los marca en sus rejillas). La lista guarda sólo la tasa: una tasa de dos
-- impuestos (el 0 y el 8 % del IVA y del IEPS) se da una vez, del impuesto de clave menor (el IVA),
-- como en sp_ConsultaImpuestosPorProducto.
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosPorIdCompraEyDListaTDI;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosPorIdCompraEyDListaTDI(IN pIdCompraE INT, IN pIdCompraD INT, IN pLista INT,
                                                            IN pTipoDeImpuesto VARCHAR(1))
BEGIN
    SELECT MIN(s.Impuesto) AS ClaveImpuesto, i.Porcentaje AS LlaveToC, i.Porcentaje AS ValorMaximo
      FROM AVI014COMDI i
      JOIN SAT.vwImpuestosTasaOCuota s ON s.Porcentaje = i.Porcentaje
       AND ((i.TipoDeImpuesto = 'R' AND s.Retencion = 1) OR (i.TipoDeImpuesto = 'T' AND s.Traslado = 1))
     WHERE i.IdCompraE = pIdCompraE AND i.IdCompraD = pIdCompraD AND i.Lista = pLista
       AND i.TipoDeImpuesto = pTipoDeImpuesto
     GROUP BY i.Porcentaje;
END //
DELIMITER ;
