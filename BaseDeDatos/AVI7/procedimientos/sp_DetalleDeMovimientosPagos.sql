-- Los pagos a proveedores hechos en un almacén en un día (042 clsDSDetalleMovimientos.DSDetalleMovimientosCompras,
-- tabla Pagos de 088): cada pago con su compra, su proveedor, su abono y su forma de pago.
DROP PROCEDURE IF EXISTS sp_DetalleDeMovimientosPagos;
DELIMITER //
CREATE PROCEDURE sp_DetalleDeMovimientosPagos(IN pAlmacen INT, IN pFechaPago DATE)
BEGIN
    SELECT p.IdCompraE, c.Proveedor, v.Nombre, p.IdAbonoE, TIME(p.FechaPago) AS Hora, p.FormaDePago, p.PagadoMN AS Pagado
      FROM AVI016PAG p
      LEFT JOIN AVI014COM c ON c.IdCompraE = p.IdCompraE
      LEFT JOIN AVI010PRV v ON v.Proveedor = c.Proveedor
     WHERE p.Almacen = pAlmacen AND DATE(p.FechaPago) = pFechaPago
     ORDER BY p.IdPago;
END //
DELIMITER ;
