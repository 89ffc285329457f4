-- Los renglones de una cotización como 056 ucCotizador los devuelve a su grid al recuperarla (042
-- clsMantCotizaciones.DatosCotizacionDetalle): precio, descuento y precio final por unidad, los
-- impuestos por unidad de CotizacionesDImpuestos (R retenidos, T trasladados), el importe del
-- renglón y sus impuestos por la cantidad; claves SAT de la partida de compra del producto.
DROP PROCEDURE IF EXISTS sp_DatosCotizacionDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosCotizacionDetalle(IN pIdCotizacionE INT)
BEGIN
    SELECT IdCotizacionD, Producto, ClaveProdServ, Descripcion, Cantidad, ClaveUnidad,
           Precio AS PrecioUnitario, PrecioMN AS PrecioUnitarioMN, PorcentajeDeDescuento AS PorcentajeDescuento,
           Precio * PorcentajeDeDescuento / 100 AS ImporteDescuento, PrecioMN * PorcentajeDeDescuento / 100 AS ImporteDescuentoMN,
           Precio - Precio * PorcentajeDeDescuento / 100 AS PrecioFinal, PrecioMN - PrecioMN * PorcentajeDeDescuento / 100 AS PrecioFinalMN,
           Ret AS ImpuestosRetenidos, Ret * TipoCambio AS ImpuestosRetenidosMN,
           Tra AS ImpuestosTrasladados, Tra * TipoCambio AS ImpuestosTrasladadosMN,
           Importe + Cantidad * (Tra - Ret) AS ImporteCotizacion, ImporteMN + Cantidad * (Tra - Ret) * TipoCambio AS ImporteCotizacionMN,
           Cantidad * Ret AS TotalImpuestosRetenidos, Cantidad * Ret * TipoCambio AS TotalImpuestosRetenidosMN,
           Cantidad * Tra AS TotalImpuestosTrasladados, Cantidad * Tra * TipoCambio AS TotalImpuestosTrasladadosMN,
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
