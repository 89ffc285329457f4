-- Las ventas de una caja de un almacén en un día, con su importe por sus renglones (042
-- clsMantOpCaja.DatosVentasDiariasXAlmacenCajaFecha; 010 ucCambiarProductosVenta).
DROP PROCEDURE IF EXISTS sp_VentasPorAlmacenCajaYFecha;
DELIMITER //
CREATE PROCEDURE sp_VentasPorAlmacenCajaYFecha(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT v.IdVentaE, v.Almacen, v.Caja, v.Operacion, DATE(v.FechaDeVenta) AS `Fecha de venta`,
           TIME(v.FechaDeVenta) AS `Hora de venta`, v.Moneda, v.Cliente,
           COALESCE((SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVenta,
           v.OperacionCancelada AS `Operacion cancelada`
      FROM VentasE v
     WHERE v.Almacen = pAlmacen AND v.Caja = pCaja AND DATE(v.FechaDeVenta) = pFecha
     ORDER BY v.Operacion;
END //
DELIMITER ;
