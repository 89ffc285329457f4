-- Compra, venta y utilidad del día por producto (042 clsMantOpCaja.DSCompraVentaUtilidadXDiaDetalle; 045
-- ucCompraVentaUtilidadDiaria lo pasa al reporte como tabla Detalle): lo vendido en el almacén el día de
-- Fecha, en la caja Caja (0: todas), a su costo y a su precio.
DROP PROCEDURE IF EXISTS sp_CompraVentaUtilidadXDiaDetalle;
DELIMITER //
CREATE PROCEDURE sp_CompraVentaUtilidadXDiaDetalle(IN pAlmacen INT, IN pFecha DATETIME, IN pCaja INT)
BEGIN
    SELECT d.Producto, MAX(d.Descripcion) AS Descripcion, SUM(d.Cantidad) AS Cantidad,
           SUM(d.Cantidad * COALESCE(d.Costo, 0)) AS Compra, SUM(d.Importe) AS Venta,
           SUM(d.Importe) - SUM(d.Cantidad * COALESCE(d.Costo, 0)) AS Utilidad
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
     WHERE e.Almacen = pAlmacen
       AND DATE(e.FechaDeVenta) = DATE(pFecha)
       AND (pCaja = 0 OR e.Caja = pCaja)
     GROUP BY d.Producto
     ORDER BY d.Producto;
END //
DELIMITER ;
