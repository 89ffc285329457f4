-- Los impuestos que aplica cada lista de precios a la partida de compra de un producto
-- (042 clsMantProductos.DSDatosProductoVenta), con lo que 071 ArmaEstructuraParaMostrarPrecioDeVenta lee de
-- cada uno para la caja y el cotizador: su tasa en por ciento (ValorMaximo), la clave y la descripción del
-- impuesto del SAT de esa tasa, y ningún importe fijo.
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosPorProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT i.Lista, i.TipoDeImpuesto, i.Porcentaje, i.Porcentaje AS ValorMaximo, 0 AS `Impuesto fijo`,
           s.Impuesto AS ClaveImpuesto, s.Descripcion
      FROM AVI014COMDI i
      LEFT JOIN (SELECT Porcentaje, Traslado, Retencion, MIN(Impuesto) AS Impuesto, MIN(Descripcion) AS Descripcion
                   FROM SAT.vwImpuestosTasaOCuota GROUP BY Porcentaje, Traslado, Retencion) s
        ON s.Porcentaje = i.Porcentaje AND ((i.TipoDeImpuesto = 'R' AND s.Retencion = 1) OR (i.TipoDeImpuesto = 'T' AND s.Traslado = 1))
     WHERE i.IdCompraE = pIdCompraE AND i.IdCompraD = pIdCompraD
     ORDER BY i.Lista, i.TipoDeImpuesto;
END //
DELIMITER ;
