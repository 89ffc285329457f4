-- Una venta, un renglón por producto con los datos del encabezado repetidos: cliente, totales de la
-- venta e impuestos (los de VentasDImpuestos son trasladados; precio e importe del renglón los incluyen,
-- como la caja los graba, y sin impuestos se les quitan en proporción) (042 clsMantOpCaja.DatosVenta y
-- DSDatosVentaYVentaDetalle, tabla VentaE; 051 frmConsultaVenta lee el encabezado, 091 ucVenta
-- los renglones). No hay catálogo de vendedores aún: VendedorNombre sale vacío. La factura (059, por 042
-- clsAVI7N.clsFacturacion.DSDatosParaFacturar40) lee además impuestos, descuento y clave de exportación;
-- una venta no guarda condiciones de pago ni datos de factura global.
DROP PROCEDURE IF EXISTS sp_DatosVenta;
DELIMITER //
CREATE PROCEDURE sp_DatosVenta(IN pIdVentaE INT)
BEGIN
    SELECT v.IdVentaE, v.FechaDeVenta, DATE(v.FechaDeVenta) AS `Fecha de venta`, v.FechaDeVenta AS `Hora de venta`,
           v.Almacen, v.Caja, v.Operacion, v.Moneda, v.TipoCambio, v.MetodoDePago, v.FormaDePago,
           v.IdCotizacion, v.OrdenDeCompra, v.OperacionCancelada AS `Operacion cancelada`,
           v.LetraDeFactura AS `Letra de Factura`, v.NumeroDeFactura AS `Numero de Factura`,
           v.Vendedor, CAST(NULL AS CHAR(100)) AS VendedorNombre, v.Cliente, c.Nombre AS ClienteNombre,
           c.`Lista de precios asignada`, t.ImporteVenta, t.ImporteVentaMN, t.ImporteDescuentoMN,
           0 AS TotalImpuestosRetenidos, t.TotalImpuestosTrasladados,
           d.IdVentaD AS Secuencia, d.Producto, d.Descripcion, d.Cantidad, CAST(NULL AS CHAR(20)) AS Unidad,
           IF(d.Importe = 0, d.Precio, d.Precio * (d.Importe - COALESCE(i.Importe, 0)) / d.Importe) AS `Precio unitario`,
           d.Precio AS `Precio unitario con impuestos`,
           d.Importe - COALESCE(i.Importe, 0) AS `Importe de venta`, d.Importe AS `Importe de venta con impuestos`,
           d.Cantidad * d.Precio - d.Importe AS `Importe de descuento`, d.NumeroDeSerie AS `Numero de serie`,
           0 AS `Impuestos retenidos`, COALESCE(i.Importe, 0) AS `Impuestos trasladados`,
           0 AS `Importe de aportacion excenta`, 1 AS `Valor significativo`, d.ListaDePrecios AS `Lista de precios`,
           0 AS `Puntos por venta`,
           t.TotalImpuestosTrasladados AS ImpuestosTrasladados, t.TotalImpuestosTrasladados * v.TipoCambio AS ImpuestosTrasladadosMN,
           0 AS ImpuestosRetenidos, 0 AS ImpuestosRetenidosMN, t.ImporteDescuentoMN / v.TipoCambio AS ImporteDescuento,
           CAST(NULL AS CHAR(100)) AS `Condiciones de pago`, v.Exportacion,
           CAST(NULL AS CHAR(2)) AS Periodicidad, CAST(NULL AS CHAR(2)) AS Meses, CAST(NULL AS CHAR(4)) AS `Año`,
           v.PorcentajeDeComision AS `Porcentaje de comision`
      FROM VentasE v
      LEFT JOIN VentasD d ON d.IdVentaE = v.IdVentaE
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
      LEFT JOIN (SELECT IdVentaD, SUM(Importe) AS Importe FROM VentasDImpuestos WHERE IdVentaE = pIdVentaE GROUP BY IdVentaD) i
             ON i.IdVentaD = d.IdVentaD
      JOIN (SELECT COALESCE(SUM(d2.Importe), 0) AS ImporteVenta, COALESCE(SUM(d2.ImporteMN), 0) AS ImporteVentaMN,
                   COALESCE(SUM(d2.Cantidad * d2.PrecioMN - d2.ImporteMN), 0) AS ImporteDescuentoMN,
                   (SELECT COALESCE(SUM(Importe), 0) FROM VentasDImpuestos WHERE IdVentaE = pIdVentaE) AS TotalImpuestosTrasladados
              FROM VentasD d2 WHERE d2.IdVentaE = pIdVentaE) t
     WHERE v.IdVentaE = pIdVentaE
     ORDER BY d.IdVentaD;
END //
DELIMITER ;
