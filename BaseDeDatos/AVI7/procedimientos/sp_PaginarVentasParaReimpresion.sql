-- Una página de las ventas para reimprimirlas o cancelarlas, de la más reciente a la más antigua,
-- con el número de páginas en pPageCount (042 clsMantOpCaja.PaginarVentasParaReimpresion; 077
-- ucCancelarVentas, 103 ucReimprimirVenta). Almacén, caja y cliente 0 no filtran; las fechas
-- llegan como dd-MM-yyyy o vacías; Facturadas 1 solo las facturadas, 0 las no facturadas, otro
-- valor todas; la moneda vacía no filtra. Credito es la venta a crédito (PPD).
DROP PROCEDURE IF EXISTS sp_PaginarVentasParaReimpresion;
DELIMITER //
CREATE PROCEDURE sp_PaginarVentasParaReimpresion(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pAlmacen INT, IN pCaja INT,
                                                IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10),
                                                IN pCliente INT, IN pFacturadas INT, IN pMoneda VARCHAR(3))
BEGIN
    DECLARE vDesde DATE DEFAULT STR_TO_DATE(NULLIF(pFechaDesde, ''), '%d-%m-%Y');
    DECLARE vHasta DATE DEFAULT STR_TO_DATE(NULLIF(pFechaHasta, ''), '%d-%m-%Y');
    DECLARE vSalto INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpVentasParaReimpresion;
    CREATE TEMPORARY TABLE tmpVentasParaReimpresion AS
    SELECT v.IdVentaE
      FROM VentasE v
     WHERE (pAlmacen = 0 OR v.Almacen = pAlmacen) AND (pCaja = 0 OR v.Caja = pCaja)
       AND (vDesde IS NULL OR DATE(v.FechaDeVenta) >= vDesde) AND (vHasta IS NULL OR DATE(v.FechaDeVenta) <= vHasta)
       AND (pCliente = 0 OR v.Cliente = pCliente) AND (COALESCE(pMoneda, '') = '' OR v.Moneda = pMoneda)
       AND (pFacturadas NOT IN (0, 1) OR (v.NumeroDeFactura IS NOT NULL) = (pFacturadas = 1));
    SELECT GREATEST(CEIL(COUNT(*) / pPageSize), 1) INTO pPageCount FROM tmpVentasParaReimpresion;
    SELECT v.IdVentaE, v.Almacen, v.Caja, v.Operacion, (v.MetodoDePago = 'PPD') AS Credito, v.Cliente AS CreditoCliente,
           DATE(v.FechaDeVenta) AS `Fecha de Venta`, v.FechaDeVenta AS `Hora de Venta`, v.Moneda, v.TipoCambio,
           v.MetodoDePago, v.Cliente, c.Nombre AS ClienteNombre, c.RFC,
           COALESCE((SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVenta,
           COALESCE((SELECT SUM(d.ImporteMN) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVentaMN,
           v.LetraDeFactura AS `Letra de factura`, v.NumeroDeFactura AS `Numero de factura`, NULL AS VersionDeFactura,
           v.OperacionCancelada AS `Operacion cancelada`
      FROM tmpVentasParaReimpresion t
      JOIN VentasE v ON v.IdVentaE = t.IdVentaE
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     ORDER BY v.IdVentaE DESC
     LIMIT vSalto, pPageSize;
    DROP TEMPORARY TABLE tmpVentasParaReimpresion;
END //
DELIMITER ;
