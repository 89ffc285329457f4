-- Los renglones de una compra, cada uno con los datos de su encabezado, sus piezas surtidas, devueltas al
-- proveedor y en existencia (vw_ExistenciasPorCompraD) y su costo, descuento y precio final en moneda
-- nacional (042 clsMantCompras.ConsultaCompra; 068 ucDevolucionDetalle).
DROP PROCEDURE IF EXISTS sp_ConsultaCompra;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCompra(IN pIdCompra INT)
BEGIN
    SELECT c.IdCompraE, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, c.Remision, c.SFactura, c.NFactura,
           c.PorcentajeDescuento, c.Moneda, c.TipoCambio, d.IdCompraD, d.Producto, d.Descripcion,
           e.PiezasSurtidas, e.PiezasDProveedor,
           e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario
           - e.PiezasDProveedor AS PiezasExistencia,
           d.Costo * d.TipoCambio AS DCostoMN, d.PorcentajeDescuento AS DPorcentajeDescuentoMN,
           d.Costo * d.TipoCambio * d.PorcentajeDescuento / 100 AS DImporteDescuentoMN,
           d.Costo * d.TipoCambio * (1 - d.PorcentajeDescuento / 100) AS DPrecioFinalMN,
           d.Cantidad * d.Costo * d.TipoCambio * (1 - d.PorcentajeDescuento / 100) AS DTotalFinalMN
      FROM AVI014COM c
      JOIN AVI014COMD d ON d.IdCompraE = c.IdCompraE
      JOIN vw_ExistenciasPorCompraD e ON e.IdCompraD = d.IdCompraD
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
     WHERE c.IdCompraE = pIdCompra
     ORDER BY d.IdCompraD;
END //
DELIMITER ;
