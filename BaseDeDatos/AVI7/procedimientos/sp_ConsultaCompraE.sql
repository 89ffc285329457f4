-- El encabezado de una compra con su sucursal, proveedor, documento, moneda, importes de sus
-- partidas, piezas y lo pagado de su cuenta por pagar (042 clsMantCompras.
-- DSConsultaCompraImpuestosCXPyCalendario, tabla CompraE; 057 ucIngresarCompra y ucCompraIndividual).
DROP PROCEDURE IF EXISTS sp_ConsultaCompraE;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCompraE(IN pIdCompraE INT)
BEGIN
    SELECT c.IdCompraE, c.ViaXML, IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Proveedor,
           IF(c.TipoDeDocumento IN ('TR', 'TA'), IFNULL(o.Nombre, ''), IFNULL(p.Nombre, '')) AS ProveedorNombre, c.Fecha, c.TipoDeDocumento,
           IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.SFactura, c.NFactura, c.Remision,
           c.OrdenDeCompra, c.Moneda, IFNULL(m.Descripcion, c.Moneda) AS MonedaDescripcion, c.TipoCambio,
           c.FechaPedido, c.TotalPedido, c.FechaSurtido, c.TotalSurtido, c.TotalSurtido * c.TipoCambio AS TotalSurtidoMN,
           DATE_FORMAT(c.FechaFactura, '%Y-%m-%d') AS FechaFactura, DATE_FORMAT(c.FechaFactura, '%H:%i:%s') AS HoraFactura, c.UUID,
           0 AS ImpuestosIncluidos,
           IFNULL(d.Piezas, 0) AS PiezasTSurtidas, 0 AS PiezasTDProveedor, IFNULL(e.Vendidas, 0) AS PiezasTVendidas,
           0 AS PiezasTDCliente, 0 AS PiezasTAInventario, IFNULL(e.Merma, 0) AS PiezasTRInventario,
           IFNULL(d.Piezas, 0) - IFNULL(e.Vendidas, 0) - IFNULL(e.Merma, 0) AS PiezasTExistencia, 0 AS PiezasTApartado,
           IFNULL(d.Importe, 0) AS ImporteCompra, IFNULL(d.Importe, 0) * c.TipoCambio AS ImporteCompraMN,
           c.PorcentajeDescuento, IFNULL(d.Descuento, 0) AS ImporteDescuento, IFNULL(d.Descuento, 0) * c.TipoCambio AS ImporteDescuentoMN,
           IFNULL(i.Retenido, 0) AS ImpRetTotal, IFNULL(i.Retenido, 0) * c.TipoCambio AS ImpRetTotalMN,
           IFNULL(i.Trasladado, 0) AS ImpTraTotal, IFNULL(i.Trasladado, 0) * c.TipoCambio AS ImpTraTotalMN,
           c.Flete, c.Flete * c.TipoCambio AS FleteMN,
           IFNULL(d.Importe, 0) - IFNULL(d.Descuento, 0) AS CostoFinal,
           (IFNULL(d.Importe, 0) - IFNULL(d.Descuento, 0)) * c.TipoCambio AS CostoFinalMN,
           c.MetodoDePago, IFNULL(x.Anticipo, c.Anticipo) AS Anticipo, IFNULL(x.TotalAPagar - x.Anticipo, 0) AS ACredito,
           IFNULL(g.Pagado, 0) + IFNULL(x.Anticipo, c.TotalPagado) AS Pagado,
           (IFNULL(g.Pagado, 0) + IFNULL(x.Anticipo, c.TotalPagado)) * c.TipoCambio AS PagadoMN
      FROM AVI014COM c
      LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI002ALM o ON o.Almacen = c.Proveedor
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
      LEFT JOIN SAT.SATMoneda m ON m.Moneda = c.Moneda
      LEFT JOIN (SELECT IdCompraE, SUM(Cantidad) AS Piezas, SUM(Cantidad * Costo) AS Importe,
                        SUM(Cantidad * Costo * PorcentajeDescuento / 100) AS Descuento
                   FROM AVI014COMD WHERE IdCompraE = pIdCompraE GROUP BY IdCompraE) d ON d.IdCompraE = c.IdCompraE
      LEFT JOIN (SELECT IdCompraE, SUM(PiezasVendidas) AS Vendidas, SUM(PiezasMerma) AS Merma
                   FROM vw_ExistenciasPorCompraD WHERE IdCompraE = pIdCompraE GROUP BY IdCompraE) e ON e.IdCompraE = c.IdCompraE
      LEFT JOIN (SELECT IdCompraE, SUM(IF(TipoDeImpuesto = 'R', Importe, 0)) AS Retenido,
                        SUM(IF(TipoDeImpuesto = 'T', Importe, 0)) AS Trasladado
                   FROM AVI014COMDIMP WHERE IdCompraE = pIdCompraE GROUP BY IdCompraE) i ON i.IdCompraE = c.IdCompraE
      LEFT JOIN AVI016CXP x ON x.IdCompraE = c.IdCompraE
      LEFT JOIN (SELECT IdCompraE, SUM(ImporteDelPago) AS Pagado FROM AVI016CPG GROUP BY IdCompraE) g ON g.IdCompraE = c.IdCompraE
     WHERE c.IdCompraE = pIdCompraE;
END //
DELIMITER ;
