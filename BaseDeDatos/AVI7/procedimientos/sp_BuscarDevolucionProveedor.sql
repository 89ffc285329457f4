-- Una devolución a proveedor: su encabezado con la compra y el proveedor, en cada uno de sus renglones
-- (042 clsAVI7N.clsMantDevProveedor.ConsultaDAP; 068 ucDevolucionDetalle).
DROP PROCEDURE IF EXISTS sp_BuscarDevolucionProveedor;
DELIMITER //
CREATE PROCEDURE sp_BuscarDevolucionProveedor(IN pIdDevolucionE INT)
BEGIN
    SELECT e.IdDevolucionE, e.Fecha, e.IdCompraEO, c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, e.Motivo,
           e.Usuario, d.IdDevolucionD, d.IdCompraDO, d.Cantidad, d.CostoMN, d.PorcentajeDescuentoMN
      FROM AVI014DEVE e
      JOIN AVI014COM c ON c.IdCompraE = e.IdCompraEO
      LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
      JOIN AVI014DEVD d ON d.IdDevolucionE = e.IdDevolucionE
     WHERE e.IdDevolucionE = pIdDevolucionE
     ORDER BY d.IdDevolucionD;
END //
DELIMITER ;
