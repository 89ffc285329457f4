-- Compras del almacén en el periodo (042 clsRptsCompras.ReporteDeCompras; 090 las muestra y pasa al reporte
-- como tabla RDC): una fila por compra con lo surtido, su valor a la lista de precios 0, lo pagado al
-- proveedor (AVI016PAG) y lo que queda a crédito.
DROP PROCEDURE IF EXISTS sp_ReporteDeCompras;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeCompras(IN pAlmacen INT, IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT,
    IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE)
BEGIN
    SELECT e.IdCompraE, e.Proveedor, MAX(v.Nombre) AS ProveedorNombre, MAX(t.Descripcion) AS TipoDeDocumentoDescripcion,
           e.FechaSurtido, SUM(d.Cantidad) AS PiezasTSurtidas, SUM(d.Importe) AS TotalSurtidoMN,
           SUM(d.Cantidad * IFNULL(l.Precio, 0)) AS ValorTotalVentaL0, MAX(m.Descripcion) AS MetodoDePagoDescripcion,
           (SELECT MAX(f.Descripcion) FROM AVI016PAG p JOIN SAT.SATFormaDePago f ON f.FormaDePago = p.FormaDePago
             WHERE p.IdCompraE = e.IdCompraE) AS FormaDePagoDescripcion,
           MAX(d.Moneda) AS Moneda, MAX(s.Descripcion) AS MonedaDescripcion, MAX(d.TipoCambio) AS TipoCambio,
           0 AS Anticipo,
           SUM(d.Importe) - IFNULL((SELECT SUM(p.PagadoMN) FROM AVI016PAG p WHERE p.IdCompraE = e.IdCompraE), 0) AS ACredito,
           IFNULL((SELECT SUM(p.PagadoMN) FROM AVI016PAG p WHERE p.IdCompraE = e.IdCompraE), 0) AS PagadoMN
      FROM AVI014COM e
      JOIN AVI014COMD d ON d.IdCompraE = e.IdCompraE
      LEFT JOIN AVI010PRV v ON v.Proveedor = e.Proveedor
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = e.TipoDeDocumento
      LEFT JOIN AVI015PLP l ON l.Producto = d.Producto AND l.Lista = 0
      LEFT JOIN SAT.SATMetodoDePago m ON m.MetodoDePago = e.MetodoDePago
      LEFT JOIN SAT.SATMoneda s ON s.Moneda = d.Moneda
     WHERE e.Almacen = pAlmacen
       AND fn_EnPeriodo(e.Fecha, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
     GROUP BY e.IdCompraE, e.Proveedor, e.FechaSurtido
     ORDER BY e.IdCompraE;
END //
DELIMITER ;
