-- Las ventas de un almacén (y caja; 0: todas) de un día (D), un periodo (R) o el mes de una fecha (M), por método de
-- pago (TDO todos, PUE, PPD), facturadas o no (T, S, N) y cliente (0: todos), con lo pagado y las piezas vendidas y
-- devueltas en notas de crédito no canceladas (042 clsMantOpCaja.VentasParaNotaDeCredito; 065 ucSeleccionarProductos).
DROP PROCEDURE IF EXISTS sp_VentasParaNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_VentasParaNotaDeCredito(IN pAlmacen INT, IN pCaja INT, IN pSeleccionarPor VARCHAR(1),
    IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10), IN pMetodoDePago VARCHAR(3), IN pFacturado VARCHAR(1), IN pCliente INT)
BEGIN
    DECLARE vDesde DATE DEFAULT IF(pSeleccionarPor = 'M', DATE_FORMAT(pFechaDesde, '%Y-%m-01'), pFechaDesde);
    DECLARE vHasta DATE DEFAULT IF(pSeleccionarPor = 'M', LAST_DAY(pFechaDesde), pFechaHasta);
    SELECT v.IdVentaE, DATE(v.FechaDeVenta) AS `Fecha de venta`, v.Almacen, v.Caja, v.Operacion, v.FechaDeVenta AS `Hora de venta`,
           v.OrdenDeCompra, v.Cliente, c.Nombre AS ClienteNombre, c.RegimenDeCapital, v.MetodoDePago, v.FormaDePago,
           (SELECT IFNULL(SUM(d.ImporteMN), 0) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE) AS ImporteVentaMN,
           (SELECT IFNULL(SUM(p.PagadoMN), 0) FROM Pagos p WHERE p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0) AS AnticipoMN,
           (SELECT IFNULL(SUM(p.PagadoMN), 0) FROM Pagos p WHERE p.IdVentaE = v.IdVentaE) AS PagadoMN,
           GREATEST(0, (SELECT IFNULL(SUM(p.PagadoMN), 0) FROM Pagos p WHERE p.IdVentaE = v.IdVentaE)
                     - (SELECT IFNULL(SUM(d.ImporteMN), 0) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE)) AS CambioMN,
           v.Vendedor, NULL AS VendedorNombre, a.VersionFactura AS VersionDeFactura,
           v.LetraDeFactura AS `Letra de factura`, v.NumeroDeFactura AS `Numero de factura`, NULL AS `Fecha de factura`,
           (SELECT IFNULL(SUM(d.Cantidad), 0) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE) AS PiezasVendidas,
           (SELECT IFNULL(SUM(n.CantidadDevuelta), 0) FROM NotasDeCreditoD n JOIN NotasDeCreditoE e ON e.IdNDCE = n.IdNDCE
             WHERE n.IdVentaE = v.IdVentaE AND NOT e.Cancelada) AS PiezasDevueltas,
           v.Usuario
      FROM VentasE v
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
      LEFT JOIN AVI002ALM a ON a.Almacen = v.Almacen
     WHERE v.Almacen = pAlmacen AND (IFNULL(pCaja, 0) = 0 OR v.Caja = pCaja) AND NOT v.OperacionCancelada
       AND DATE(v.FechaDeVenta) BETWEEN vDesde AND vHasta
       AND (pMetodoDePago = 'TDO' OR v.MetodoDePago = pMetodoDePago)
       AND (pFacturado = 'T' OR (pFacturado = 'S') = (IFNULL(v.NumeroDeFactura, 0) > 0))
       AND (IFNULL(pCliente, 0) = 0 OR v.Cliente = pCliente)
     ORDER BY v.FechaDeVenta;
END //
DELIMITER ;
