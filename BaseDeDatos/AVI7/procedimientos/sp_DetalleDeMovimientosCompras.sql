-- Las compras recibidas en un almacén en un día (042 clsDSDetalleMovimientos.DSDetalleMovimientosCompras,
-- tabla Compras de 088): cada compra con su proveedor, su documento y su importe por sus renglones.
DROP PROCEDURE IF EXISTS sp_DetalleDeMovimientosCompras;
DELIMITER //
CREATE PROCEDURE sp_DetalleDeMovimientosCompras(IN pAlmacen INT, IN pFechaPago DATE)
BEGIN
    SELECT c.IdCompraE, TIME(c.Fecha) AS Hora, c.Proveedor, v.Nombre, c.TipoDeDocumento,
           COALESCE(c.NFactura, c.Remision) AS Documento, c.MetodoDePago,
           (SELECT SUM(d.Importe) FROM AVI014COMD d WHERE d.IdCompraE = c.IdCompraE) AS Importe
      FROM AVI014COM c
      LEFT JOIN AVI010PRV v ON v.Proveedor = c.Proveedor
     WHERE c.Almacen = pAlmacen AND DATE(c.Fecha) = pFechaPago
     ORDER BY c.IdCompraE;
END //
DELIMITER ;
