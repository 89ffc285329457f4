-- Una página de las partidas compradas de una sucursal que pueden subdividirse, la más reciente
-- primero, por proveedor, procesadas (1), no procesadas (0) o todas (2) y periodo de captura o de
-- surtido; las columnas en el orden en que 104 ucSDProductos las lee (0-7, 9, 12-16, 37, 39);
-- pPageCount devuelve las páginas (042 clsMantProductos.PaginarProductosParaProcesar).
DROP PROCEDURE IF EXISTS sp_PaginarProductoParaProcesar;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductoParaProcesar(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pAlmacen INT, IN pProveedor INT, IN pProcesado INT, IN pFechaDesde DATETIME, IN pFechaHasta DATETIME,
    IN pFechaCaptura INT, IN pFechaSurtido INT)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpParaProcesar;
    CREATE TEMPORARY TABLE tmpParaProcesar AS
    SELECT c.IdCompraE, d.IdCompraD, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.FechaPedido,
           c.FechaSurtido, d.Producto, d.Descripcion, c.Fecha, d.Procesado, c.Almacen, d.ClaveProdServ,
           c.TipoDeDocumento, IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.SFactura, c.NFactura,
           c.Remision, c.OrdenDeCompra, d.Presentacion, d.Contenido, d.ClaveUnidad, d.Marca, d.Departamento,
           d.Familia, d.Nave, d.Zona, d.Anaquel, d.CodigoAlterno, d.Modelo, d.Color, d.Talla, d.Moneda,
           d.TipoCambio, d.PorcentajeDescuento, d.Usuario, d.`Fecha de actualizacion`, d.Costo, d.Cantidad,
           d.Cantidad * d.Costo AS CostoTotal, d.Cantidad * d.Costo * d.TipoCambio AS CostoTotalMN
      FROM AVI014COMD d
      JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
     WHERE c.Almacen = pAlmacen AND d.Cantidad > 0 AND IFNULL(c.TipoDeDocumento, '') NOT IN ('SA', 'SR')
       AND (IFNULL(pProveedor, 0) = 0 OR c.Proveedor = pProveedor)
       AND (pProcesado = 2 OR d.Procesado = pProcesado)
       AND (pFechaDesde IS NULL OR IF(pFechaSurtido = 1, c.FechaSurtido, c.Fecha) >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR IF(pFechaSurtido = 1, c.FechaSurtido, c.Fecha) < DATE(pFechaHasta) + INTERVAL 1 DAY);
    SELECT CEILING(COUNT(*) / pPageSize) INTO pPageCount FROM tmpParaProcesar;
    SELECT * FROM tmpParaProcesar ORDER BY IdCompraD DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpParaProcesar;
END //
DELIMITER ;
