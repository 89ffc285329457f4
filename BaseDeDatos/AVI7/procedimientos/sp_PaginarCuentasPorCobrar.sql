-- Una página de las cuentas por cobrar: las ventas a crédito (su pago PPD sin abono) no canceladas,
-- con su calendario de pagos y lo abonado (042 clsMantCXC.PaginarCuentasPorCobrar, tabla CXC; 097
-- ucCXCobrar). Filtra por cliente (0: todos), moneda (vacía: todas) y periodo de la venta (fechas
-- 'dd-MM-yyyy', nulas: sin periodo); pTipoDeRegistro '' o '-' da las que aún deben, '*' las que deben
-- y tienen abonos, 'P' las pagadas. El crédito del cliente es la venta. pPageCount devuelve las páginas.
DROP PROCEDURE IF EXISTS sp_PaginarCuentasPorCobrar;
DELIMITER //
CREATE PROCEDURE sp_PaginarCuentasPorCobrar(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10), IN pCliente INT, IN pMoneda VARCHAR(3), IN pTipoDeRegistro VARCHAR(1))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpCXC;
    CREATE TEMPORARY TABLE tmpCXC AS
    SELECT v.IdVentaE, v.Almacen, a.Nombre AS AlmacenNombre, v.Cliente, c.Nombre AS ClienteNombre, v.IdVentaE AS CreditoCliente,
           DATE_FORMAT(v.FechaDeVenta, '%Y-%m-%d') AS `Fecha de Venta`, v.FechaDeVenta AS `Hora de Venta`,
           p.Monto AS ImporteVenta, p.MontoMN AS ImporteVentaMN,
           (SELECT COUNT(*) FROM CalendarioDePagos k WHERE k.IdVentaE = v.IdVentaE) AS CantidadDeAbonos,
           COALESCE((SELECT k.Importe FROM CalendarioDePagos k WHERE k.IdVentaE = v.IdVentaE ORDER BY k.NumeroDePago LIMIT 1), 0) AS Abono,
           COALESCE((SELECT k.Importe FROM CalendarioDePagos k WHERE k.IdVentaE = v.IdVentaE ORDER BY k.NumeroDePago LIMIT 1), 0) * v.TipoCambio AS AbonoMN,
           COALESCE(SUM(b.Pagado), 0) AS Pagado, COALESCE(SUM(b.PagadoMN), 0) AS PagadoMN,
           COALESCE(SUM(GREATEST(b.Pagado - b.Monto, 0)), 0) AS Cambio, COALESCE(SUM(GREATEST(b.PagadoMN - b.MontoMN, 0)), 0) AS CambioMN
      FROM VentasE v
      JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'
      LEFT JOIN Pagos b ON b.IdVentaE = v.IdVentaE AND b.IdAbonoE > 0
      LEFT JOIN AVI002ALM a ON a.Almacen = v.Almacen
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     WHERE v.OperacionCancelada = 0
       AND (IFNULL(pCliente, 0) = 0 OR v.Cliente = pCliente)
       AND (IFNULL(pMoneda, '') = '' OR v.Moneda = pMoneda)
       AND (pFechaDesde IS NULL OR v.FechaDeVenta >= STR_TO_DATE(pFechaDesde, '%d-%m-%Y'))
       AND (pFechaHasta IS NULL OR v.FechaDeVenta < STR_TO_DATE(pFechaHasta, '%d-%m-%Y') + INTERVAL 1 DAY)
     GROUP BY v.IdVentaE, p.Monto, p.MontoMN
    HAVING CASE IFNULL(pTipoDeRegistro, '') WHEN 'P' THEN Pagado - Cambio >= ImporteVenta
                                            WHEN '*' THEN Pagado - Cambio < ImporteVenta AND Pagado > 0
                                            ELSE Pagado - Cambio < ImporteVenta END;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM tmpCXC;
    SELECT * FROM tmpCXC ORDER BY `Hora de Venta`, IdVentaE LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpCXC;
END //
DELIMITER ;
