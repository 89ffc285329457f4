-- El encabezado de una cotización que 056 ucCotizador recupera (042 clsMantCotizaciones.
-- DatosBaseCotizacion): su fecha y hora, cliente, vendedor, observaciones e importe; Cotizacion es
-- el identificador con el que el cotizador lee después sus renglones.
DROP PROCEDURE IF EXISTS sp_DatosBaseCotizacion;
DELIMITER //
CREATE PROCEDURE sp_DatosBaseCotizacion(IN pIdCotizacionE INT)
BEGIN
    SELECT e.FechaDeCotizacion AS `Fecha de cotizacion`, e.Almacen, e.IdCotizacionE AS Cotizacion,
           e.FechaDeCotizacion AS `Hora de cotizacion`, NULL AS OrdenDeCompra,
           e.Cliente, c.Nombre, e.Vendedor, NULL AS `Nombre del vendedor`, e.PorcentajeDeComision AS `Porcentaje de comision`,
           COALESCE((SELECT SUM(d.Importe) FROM CotizacionesD d WHERE d.IdCotizacionE = e.IdCotizacionE), 0) AS ImporteCotizacion,
           COALESCE((SELECT SUM(d.ImporteMN) FROM CotizacionesD d WHERE d.IdCotizacionE = e.IdCotizacionE), 0) AS ImporteCotizacionMN,
           0 AS IdVentaE, FALSE AS `Operacion cancelada`, e.Observaciones, e.Moneda, e.TipoCambio
      FROM CotizacionesE e
      LEFT JOIN AVI023CLI c ON c.Cliente = e.Cliente
     WHERE e.IdCotizacionE = pIdCotizacionE;
END //
DELIMITER ;
