-- Los renglones de una cotización como 056 ucCotizador los devuelve a su grid al recuperarla (042
-- clsMantCotizaciones.DatosCotizacionDetalle): precio, descuento y precio final por unidad; el
-- importe guardado del renglón, que ya lleva sus impuestos, y los impuestos del renglón de
-- CotizacionesDImpuestos (R retenidos, T trasladados) y por unidad, como sp_DatosVentaDetalle lee
-- los de la venta; claves SAT de la partida de compra del producto.
DROP PROCEDURE IF EXISTS sp_DatosCotizacionDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosCotizacionDetalle(IN pIdCotizacionE INT)
BEGIN
    SELECT IdCotizacionD, Producto, ClaveProdServ, Descripcion, Cantidad, ClaveUnidad,
           Precio AS PrecioUnitario, PrecioMN AS PrecioUnitarioMN, PorcentajeDeDescuento AS PorcentajeDescuento,
           Precio * PorcentajeDeDescuento / 100 AS ImporteDescuento, PrecioMN * PorcentajeDeDescuento / 100 AS ImporteDescuentoMN,
           Precio - Precio * PorcentajeDeDescuento / 100 AS PrecioFinal, PrecioMN - PrecioMN * PorcentajeDeDescuento / 100 AS PrecioFinalMN,
           IF(Cantidad = 0, 0, Ret / Cantidad) AS ImpuestosRetenidos, IF(Cantidad = 0, 0, Ret * TipoCambio / Cantidad) AS ImpuestosRetenidosMN,
           IF(Cantidad = 0, 0, Tra / Cantidad) AS ImpuestosTrasladados, IF(Cantidad = 0, 0, Tra * TipoCambio / Cantidad) AS ImpuestosTrasladadosMN,
           Importe AS ImporteCotizacion, ImporteMN AS ImporteCotizacionMN,
           Ret AS TotalImpuestosRetenidos, Ret * TipoCambio AS TotalImpuestosRetenidosMN,
           Tra AS TotalImpuestosTrasladados, Tra * TipoCambio AS TotalImpuestosTrasladadosMN,
           NumeroDeSerie AS `Numero de serie`, ListaDePrecios AS `Lista de precios`, IdCompraE, IdCompraD
      FROM (SELECT d.*, c.ClaveProdServ, c.ClaveUnidad,
                   COALESCE((SELECT SUM(i.Importe) FROM CotizacionesDImpuestos i WHERE i.IdCotizacionE = d.IdCotizacionE AND i.IdCotizacionD = d.IdCotizacionD AND i.TipoDeImpuesto = 'R'), 0) AS Ret,
                   COALESCE((SELECT SUM(i.Importe) FROM CotizacionesDImpuestos i WHERE i.IdCotizacionE = d.IdCotizacionE AND i.IdCotizacionD = d.IdCotizacionD AND i.TipoDeImpuesto = 'T'), 0) AS Tra
              FROM CotizacionesD d
              LEFT JOIN AVI014COMD c ON c.IdCompraD = d.IdCompraD
             WHERE d.IdCotizacionE = pIdCotizacionE) r
     ORDER BY IdCotizacionD;
END //
DELIMITER ;
