-- Una página de las ventas con su última factura (IdAbonoE 0), de la más reciente a la más antigua,
-- con el número de páginas en pPageCount (042 clsMantOpCaja.PaginarVentasParaCancelacion; 044
-- ucCancelarFacturas). Los filtros son los de sp_PaginarVentasParaReimpresion; Facturadas 1 solo las
-- facturadas, 0 las no facturadas, otro valor todas. Cancelada: la factura guarda su acuse de cancelación.
DROP PROCEDURE IF EXISTS sp_PaginarVentasParaCancelacion;
DELIMITER //
CREATE PROCEDURE sp_PaginarVentasParaCancelacion(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pAlmacen INT, IN pCaja INT,
                                                IN pFechaDesde VARCHAR(10), IN pFechaHasta VARCHAR(10),
                                                IN pCliente INT, IN pFacturadas INT, IN pMoneda VARCHAR(3))
BEGIN
    DECLARE vDesde DATE DEFAULT STR_TO_DATE(NULLIF(pFechaDesde, ''), '%d-%m-%Y');
    DECLARE vHasta DATE DEFAULT STR_TO_DATE(NULLIF(pFechaHasta, ''), '%d-%m-%Y');
    DECLARE vSalto INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpVentasParaCancelacion;
    CREATE TEMPORARY TABLE tmpVentasParaCancelacion AS
    SELECT v.IdVentaE, (SELECT MAX(f.IdFacturaE) FROM Comprobante40 f WHERE f.IdVentaE = v.IdVentaE AND f.IdAbonoE = 0) AS IdFacturaE
      FROM VentasE v
     WHERE (pAlmacen = 0 OR v.Almacen = pAlmacen) AND (pCaja = 0 OR v.Caja = pCaja)
       AND (vDesde IS NULL OR DATE(v.FechaDeVenta) >= vDesde) AND (vHasta IS NULL OR DATE(v.FechaDeVenta) <= vHasta)
       AND (pCliente = 0 OR v.Cliente = pCliente) AND (COALESCE(pMoneda, '') = '' OR v.Moneda = pMoneda);
    IF pFacturadas IN (0, 1) THEN
        DELETE FROM tmpVentasParaCancelacion WHERE (IdFacturaE IS NOT NULL) <> (pFacturadas = 1);
    END IF;
    SELECT GREATEST(CEIL(COUNT(*) / pPageSize), 1) INTO pPageCount FROM tmpVentasParaCancelacion;
    SELECT v.IdVentaE, v.Almacen, v.Caja, v.Operacion, (v.MetodoDePago = 'PPD') AS Credito, v.Cliente AS CreditoCliente,
           DATE(v.FechaDeVenta) AS `Fecha de Venta`, v.FechaDeVenta AS `Hora de Venta`, v.Moneda, v.TipoCambio,
           v.MetodoDePago, v.Cliente, c.Nombre AS ClienteNombre, c.RFC,
           COALESCE((SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVenta,
           COALESCE((SELECT SUM(d.ImporteMN) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVentaMN,
           f.IdFacturaE, f.Serie AS `Letra de factura`, f.Folio AS `Numero de factura`, f.Version AS VersionDeFactura, f.UUID,
           COALESCE(f.NombreCXML LIKE 'RCancelacion%', 0) AS Cancelada
      FROM tmpVentasParaCancelacion t
      JOIN VentasE v ON v.IdVentaE = t.IdVentaE
      LEFT JOIN Comprobante40 f ON f.IdFacturaE = t.IdFacturaE
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     ORDER BY v.IdVentaE DESC
     LIMIT vSalto, pPageSize;
    DROP TEMPORARY TABLE tmpVentasParaCancelacion;
END //
DELIMITER ;
