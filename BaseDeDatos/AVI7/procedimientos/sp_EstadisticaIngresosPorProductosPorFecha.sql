-- Estadística: ingreso por producto en el día de Fecha, del almacén (0: todos), el mayor primero (042 clsMantOpCaja.EstadisticaIngresosProductosPorFecha; 045 ucVentasDiarias, tabla IXP).
DROP PROCEDURE IF EXISTS sp_EstadisticaIngresosPorProductosPorFecha;
DELIMITER //
CREATE PROCEDURE sp_EstadisticaIngresosPorProductosPorFecha(IN pAlmacen INT, IN pFecha DATETIME)
BEGIN
    SELECT d.Producto, SUM(d.Importe) AS IngresoMN
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
     WHERE (pAlmacen = 0 OR e.Almacen = pAlmacen)
       AND DATE(e.FechaDeVenta) = DATE(pFecha)
     GROUP BY d.Producto
     ORDER BY IngresoMN DESC, d.Producto;
END //
DELIMITER ;
