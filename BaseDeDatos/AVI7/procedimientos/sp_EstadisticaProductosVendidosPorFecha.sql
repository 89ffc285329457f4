-- Estadística: productos vendidos (cantidad) en el día de Fecha, del almacén (0: todos), el mayor primero (042 clsMantOpCaja.EstadisticaProductosPorFecha; 045 ucVentasDiarias, tabla CDP).
DROP PROCEDURE IF EXISTS sp_EstadisticaProductosVendidosPorFecha;
DELIMITER //
CREATE PROCEDURE sp_EstadisticaProductosVendidosPorFecha(IN pAlmacen INT, IN pFecha DATETIME)
BEGIN
    SELECT d.Producto, SUM(d.Cantidad) AS Cantidad
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
     WHERE (pAlmacen = 0 OR e.Almacen = pAlmacen)
       AND DATE(e.FechaDeVenta) = DATE(pFecha)
     GROUP BY d.Producto
     ORDER BY Cantidad DESC, d.Producto;
END //
DELIMITER ;
