-- Una nota de crédito a cliente para su impresión (042 clsMantNotasDeCredito.DSNotaDeCredito, tabla NotaDeCredito;
-- 050 clsImprimirNotaDeCredito): su encabezado, su cliente y cada renglón devuelto con su importe.
DROP PROCEDURE IF EXISTS sp_NotasDeCreditoDatosCompletos;
DELIMITER //
CREATE PROCEDURE sp_NotasDeCreditoDatosCompletos(IN pNotaDeCredito INT)
BEGIN
    SELECT n.IdNDCE, n.Descripcion, n.FechaNDC, n.Cliente, c.Nombre, n.Moneda, n.ImporteDevolucion, n.Usuario,
           d.IdVentaE, v.Producto, v.Descripcion AS DescripcionProducto, d.CantidadDevuelta, v.Precio, v.Precio * d.CantidadDevuelta AS Importe
      FROM NotasDeCreditoE n
      JOIN AVI023CLI c ON c.Cliente = n.Cliente
      JOIN NotasDeCreditoD d ON d.IdNDCE = n.IdNDCE
      JOIN VentasD v ON v.IdVentaD = d.IdVentaD
     WHERE n.IdNDCE = pNotaDeCredito
     ORDER BY d.IdNDCD;
END //
DELIMITER ;
