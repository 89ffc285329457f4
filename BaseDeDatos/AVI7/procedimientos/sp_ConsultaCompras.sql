-- Las compras de una sucursal, de un proveedor o de todos (pProveedor 0), la más reciente primero, con sus
-- piezas surtidas, vendidas, dadas por merma, devueltas al proveedor y en existencia (042 clsALVIVIO.clsMantCompras.ConsultaCompras;
-- 058 ucMerma). Los demás filtros no los usa quien llama hoy: van sin efecto.
DROP PROCEDURE IF EXISTS sp_ConsultaCompras;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCompras(IN pAlmacen INT, IN pProveedor INT, IN pTipoDeDocumento VARCHAR(20),
    IN pPago VARCHAR(20), IN pSituacion VARCHAR(20), IN pUsarFechas BIT, IN pFechaDesde DATETIME,
    IN pFechaHasta DATETIME, IN pFechaCaptura BIT, IN pFechaSurtido BIT)
BEGIN
    SELECT c.IdCompraE, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.Almacen AS AlmacenCompra,
           IFNULL(a.Nombre, '') AS AlmacenNombreCompra, c.Fecha, c.TipoDeDocumento,
           IFNULL(t.Descripcion, '') AS TipoDeDocumentoDescripcion, c.SFactura, c.NFactura, c.Remision,
           c.OrdenDeCompra, c.FechaSurtido, c.TotalSurtido, 'MXN' AS Moneda, 1 AS TipoCambio,
           0 AS PorcentajeDescuento, c.TotalSurtido AS CostoFinal, c.TotalSurtido AS CostoFinalMN,
           c.TotalSurtido AS TotalCostoFinal, c.TotalSurtido AS TotalCostoFinalMN, c.TotalSurtido AS TotalPagado,
           IFNULL(SUM(e.PiezasSurtidas), 0) AS PiezasTSurtidas, IFNULL(SUM(e.PiezasDProveedor), 0) AS PiezasTDProveedor, 0 AS PiezasATTraspasadas,
           0 AS PiezasRTTraspasadas, 0 AS PiezasATConvertidas, 0 AS PiezasRTConvertidas,
           IFNULL(SUM(e.PiezasVendidas), 0) AS PiezasTVendidas, 0 AS PiezasTDCliente, 0 AS PiezasTAInventario,
           0 AS PiezasTRInventario, IFNULL(SUM(e.PiezasMerma), 0) AS PiezasTMerma,
           IFNULL(SUM(e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario - e.PiezasDProveedor), 0) AS PiezasTExistencia,
           0 AS PiezasTApartado, 'I' AS Situacion, c.Fecha AS FechaIngreso, '' AS UsuarioIngreso,
           NULL AS IdCompraEO, c.TotalSurtido AS Pagado, NULL AS APartirDe, 0 AS `Equivalencia en dias`
      FROM AVI014COM c
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
      LEFT JOIN AVI003TDD t ON t.TipoDeDocumento = c.TipoDeDocumento
      LEFT JOIN vw_ExistenciasPorCompraD e ON e.IdCompraE = c.IdCompraE
     WHERE c.Almacen = pAlmacen AND (IFNULL(pProveedor, 0) = 0 OR c.Proveedor = pProveedor)
     GROUP BY c.IdCompraE
     ORDER BY c.IdCompraE DESC;
END //
DELIMITER ;
