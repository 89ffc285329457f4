-- Los impuestos de las partidas de una compra, con el factor y el valor máximo de su tasa (042
-- clsMantCompras.DSConsultaCompraImpuestosCXPyCalendario, tabla ImpuestosRyT).
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosPorProductoDeCompra;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosPorProductoDeCompra(IN pIdCompraE INT)
BEGIN
    SELECT i.IdCompraD, i.TipoDeImpuesto, i.Base, i.Impuesto, IFNULL(s.Factor, 'Tasa') AS Factor, i.Tasa AS ValorMaximo,
           i.Importe, i.ClaveImpuesto, i.Porcentaje
      FROM AVI014COMDIMP i
      LEFT JOIN (SELECT Impuesto, ValorMaximo, MAX(Factor) AS Factor FROM SAT.SATTasaOCuota GROUP BY Impuesto, ValorMaximo) s
        ON s.Impuesto = i.Impuesto AND s.ValorMaximo = i.Tasa
     WHERE i.IdCompraE = pIdCompraE
     ORDER BY i.IdCompraD, i.TipoDeImpuesto;
END //
DELIMITER ;
