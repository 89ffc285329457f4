-- Los renglones de compra de un producto con sus piezas (vw_ExistenciasPorCompraD: surtidas, vendidas, de
-- merma, agregadas y restadas por inventario físico) y su existencia, su costo, su precio base (lista 0) y su
-- utilidad (042 clsALVIVIO.clsMantCompras.ConsultaComprasPorProducto; 085 ucAplicarInventario).
DROP PROCEDURE IF EXISTS sp_FacturasPorProducto;
DELIMITER //
CREATE PROCEDURE sp_FacturasPorProducto(IN pProducto VARCHAR(30))
BEGIN
    SELECT d.IdCompraE, d.IdCompraD, c.SFactura, c.NFactura, c.Remision, c.Fecha, d.Producto, d.Descripcion,
           d.Moneda, d.TipoCambio, e.PiezasSurtidas, 0 AS PiezasATraspasadas, 0 AS PiezasRTraspasadas,
           0 AS PiezasAConvertidas, 0 AS PiezasRConvertidas, 0 AS PiezasDProveedor, e.PiezasVendidas,
           0 AS PiezasDCliente, e.PiezasAInventario, e.PiezasRInventario, e.PiezasMerma,
           e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario AS PiezasExistencia,
           0 AS PiezasApartado, d.Costo * d.TipoCambio AS DPrecioFinalMN, IFNULL(l.Precio, 0) AS ValorVentaL0,
           IFNULL(l.Precio, 0) - d.Costo * d.TipoCambio AS UtilidadVVL0
      FROM AVI014COMD d
      JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
      JOIN vw_ExistenciasPorCompraD e ON e.IdCompraD = d.IdCompraD
      LEFT JOIN AVI015PLP l ON l.Producto = d.Producto AND l.Lista = 0
     WHERE d.Producto = pProducto
     ORDER BY d.IdCompraD;
END //
DELIMITER ;
