-- Estadística: productos vendidos (cantidad) en el mes Mes del año Anio, del almacén (0: todos), el mayor primero (042 clsMantOpCaja.EstadisticaProductosPorMes; 045 ucVentasMes, tabla CDP).
DROP PROCEDURE IF EXISTS sp_EstadisticaProductosVendidosPorAlmacenMes;
DELIMITER //
CREATE PROCEDURE sp_EstadisticaProductosVendidosPorAlmacenMes(IN pAlmacen INT, IN pAnio INT, IN pMes INT)
BEGIN
    SELECT d.Producto, SUM(d.Cantidad) AS Cantidad
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
     WHERE (pAlmacen = 0 OR e.Almacen = pAlmacen)
       AND YEAR(e.FechaDeVenta) = pAnio AND MONTH(e.FechaDeVenta) = pMes
     GROUP BY d.Producto
     ORDER BY Cantidad DESC, d.Producto;
END //
DELIMITER ;
