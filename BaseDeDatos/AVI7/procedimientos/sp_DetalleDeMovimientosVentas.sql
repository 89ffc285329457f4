-- Las ventas de una caja en un día (042 clsDSDetalleMovimientos.DSDetalleMovimientos, tabla Ventas de 084):
-- cada venta con su cliente, su importe por sus renglones y lo pagado al vender.
DROP PROCEDURE IF EXISTS sp_DetalleDeMovimientosVentas;
DELIMITER //
CREATE PROCEDURE sp_DetalleDeMovimientosVentas(IN pAlmacen INT, IN pCaja INT, IN pFechaPago DATE)
BEGIN
    SELECT v.IdVentaE, TIME(v.FechaDeVenta) AS Hora, v.Cliente, c.Nombre, v.MetodoDePago,
           (SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE) AS Importe,
           (SELECT COALESCE(SUM(p.PagadoMN), 0) FROM Pagos p WHERE p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0) AS Pagado,
           v.OperacionCancelada
      FROM VentasE v
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     WHERE v.Almacen = pAlmacen AND v.Caja = pCaja AND DATE(v.FechaDeVenta) = pFechaPago
     ORDER BY v.IdVentaE;
END //
DELIMITER ;
