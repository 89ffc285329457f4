-- Una página de las compras de una sucursal, la más reciente primero, por proveedor (0: todos), tipo
-- de documento, pago (SP sin pagar, PP pago parcial, PC pagada), situación (C capturada, I ingresada)
-- y periodo (de captura, o de surtido con pFechaSurtido), con sus importes, piezas y cuenta por pagar;
-- pPageCount devuelve las páginas (042 clsMantCompras.PaginarCompras, 057 ucCompras).
DROP PROCEDURE IF EXISTS sp_PaginarCompras;
DELIMITER //
CREATE PROCEDURE sp_PaginarCompras(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pAlmacen INT,
    IN pProveedor INT, IN pTipoDeDocumento VARCHAR(2), IN pPago VARCHAR(2), IN pEstado VARCHAR(1),
    IN pFechaDesde DATETIME, IN pFechaHasta DATETIME, IN pFechaSurtido BIT)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpCompras;
    CREATE TEMPORARY TABLE tmpCompras AS
    SELECT c.IdCompraE, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.Fecha, c.TipoDeDocumento,
           IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.Situacion, c.SFactura, c.NFactura,
           c.Remision, c.OrdenDeCompra, c.FechaSurtido, c.TotalSurtido, c.TotalSurtido * c.TipoCambio AS TotalSurtidoMN,
           c.PorcentajeDescuento, IFNULL(d.Descuento, 0) AS ImporteDescuento,
           IFNULL(d.Descuento, 0) * c.TipoCambio AS ImporteDescuentoMN, 0 AS ImpuestosIncluidos,
           0 AS ImpTraTotal, 0 AS ImpTraTotalMN, IFNULL(d.Importe, 0) AS CostoFinal,
           IFNULL(d.Importe, 0) * c.TipoCambio AS CostoFinalMN, IFNULL(d.Importe, 0) AS ImporteCompra,
           IFNULL(d.Importe, 0) * c.TipoCambio AS ImporteCompraMN, 0 AS ValorTotalVentaL0, 0 AS ValorTotalVentaMNL0,
           IFNULL(d.Piezas, 0) AS PiezasTSurtidas, IFNULL(e.Existencia, 0) AS PiezasTExistencia,
           c.MetodoDePago, c.FormaDePago, IFNULL(x.Anticipo, c.Anticipo) AS Anticipo,
           IFNULL(x.TotalAPagar - x.Anticipo, 0) AS ACredito, IFNULL(g.Pagado, 0) + IFNULL(x.Anticipo, c.TotalPagado) AS Pagado,
           (IFNULL(g.Pagado, 0) + IFNULL(x.Anticipo, c.TotalPagado)) * c.TipoCambio AS PagadoMN,
           IFNULL(x.CantidadDeAbonos, c.Plazo) AS Plazo, IFNULL(x.APartirDe, c.APartirDe) AS APartirDe,
           CAST(NULL AS CHAR(30)) AS PeriodoDeTiempoDescripcion, IFNULL(x.PeriodoDeTiempo, 0) AS `Equivalencia en dias`,
           c.Flete, c.Flete * c.TipoCambio AS FleteMN, c.Moneda, c.TipoCambio, c.FechaIngreso, c.UsuarioIngreso,
           CAST(NULL AS SIGNED) AS IdCompraEO,
           IFNULL(x.TotalAPagar, 0) - IFNULL(x.Anticipo, 0) - IFNULL(g.Pagado, 0) AS Saldo
      FROM AVI014COM c
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
      LEFT JOIN (SELECT IdCompraE, SUM(Cantidad) AS Piezas, SUM(Cantidad * Costo) AS Importe,
                        SUM(Cantidad * Costo * PorcentajeDescuento / 100) AS Descuento
                   FROM AVI014COMD GROUP BY IdCompraE) d ON d.IdCompraE = c.IdCompraE
      LEFT JOIN (SELECT IdCompraE, SUM(PiezasSurtidas - PiezasVendidas - PiezasMerma + PiezasAInventario - PiezasRInventario - PiezasDProveedor) AS Existencia
                   FROM vw_ExistenciasPorCompraD GROUP BY IdCompraE) e ON e.IdCompraE = c.IdCompraE
      LEFT JOIN AVI016CXP x ON x.IdCompraE = c.IdCompraE
      LEFT JOIN (SELECT IdCompraE, SUM(ImporteDelPago) AS Pagado FROM AVI016CPG GROUP BY IdCompraE) g ON g.IdCompraE = c.IdCompraE
     WHERE c.Almacen = pAlmacen
       AND (IFNULL(pProveedor, 0) = 0 OR c.Proveedor = pProveedor)
       AND (IFNULL(pTipoDeDocumento, '') = '' OR c.TipoDeDocumento = pTipoDeDocumento)
       AND (IFNULL(pEstado, '') = '' OR c.Situacion = pEstado)
       AND (pFechaDesde IS NULL OR IF(pFechaSurtido, c.FechaSurtido, c.Fecha) >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR IF(pFechaSurtido, c.FechaSurtido, c.Fecha) < DATE(pFechaHasta) + INTERVAL 1 DAY);
    DELETE FROM tmpCompras
     WHERE (pPago = 'SP' AND Pagado > 0) OR (pPago = 'PP' AND (Pagado = 0 OR Saldo <= 0))
        OR (pPago = 'PC' AND Saldo > 0);
    SELECT CEILING(COUNT(*) / pPageSize) INTO pPageCount FROM tmpCompras;
    SELECT * FROM tmpCompras ORDER BY IdCompraE DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpCompras;
END //
DELIMITER ;
