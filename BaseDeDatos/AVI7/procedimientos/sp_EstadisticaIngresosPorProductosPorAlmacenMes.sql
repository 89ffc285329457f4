-- Estadística: ingreso por producto en el mes Mes del año Anio, del almacén (0: todos), el mayor primero (042 clsMantOpCaja.EstadisticaIngresosProductosPorMes; 045 ucVentasMes, tabla IXP).
DROP PROCEDURE IF EXISTS sp_EstadisticaIngresosPorProductosPorAlmacenMes;
DELIMITER //
CREATE PROCEDURE sp_EstadisticaIngresosPorProductosPorAlmacenMes(IN pAlmacen INT, IN pAnio INT, IN pMes INT)
BEGIN
    SELECT d.Producto, SUM(d.Importe) AS IngresoMN
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
     WHERE (pAlmacen = 0 OR e.Almacen = pAlmacen)
       AND YEAR(e.FechaDeVenta) = pAnio AND MONTH(e.FechaDeVenta) = pMes
     GROUP BY d.Producto
     ORDER BY IngresoMN DESC, d.Producto;
END //
DELIMITER ;
