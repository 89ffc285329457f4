-- Cuentas por pagar con su compra, proveedor y lo pagado (las consultas paginadas de 052).
CREATE OR REPLACE VIEW vwCuentasPorPagar AS
SELECT c.IdCompraE, c.Proveedor, p.Nombre AS ProveedorNombre, c.Fecha, c.Remision, c.SFactura,
       c.NFactura, c.FechaFactura, x.Moneda AS MonedaCompra, x.TipoCambio AS TipoCambioCompra,
       c.MetodoDePago, x.Cancelada,
       x.TotalAPagar * x.TipoCambio AS ImporteCompraMN,
       (x.Anticipo + IFNULL((SELECT SUM(g.ImporteDelPago) FROM AVI016CPG g WHERE g.IdCompraE = x.IdCompraE), 0)) * x.TipoCambio AS PagadoMN,
       (x.TotalAPagar - x.Anticipo - IFNULL((SELECT SUM(g.ImporteDelPago) FROM AVI016CPG g WHERE g.IdCompraE = x.IdCompraE), 0)) * x.TipoCambio AS Saldo
  FROM AVI016CXP x
  JOIN AVI014COM c ON c.IdCompraE = x.IdCompraE
  JOIN AVI010PRV p ON p.Proveedor = c.Proveedor;
