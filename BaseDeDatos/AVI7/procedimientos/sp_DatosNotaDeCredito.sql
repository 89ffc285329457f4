-- Los renglones de una nota de crédito a cliente con su encabezado (042 clsFacturacion.DSDatosParaNotaDeCredito40,
-- tabla NDC del CFDI de la nota en 059 clsNotaDeCredito40): lo devuelto de cada renglón de venta, a su precio.
DROP PROCEDURE IF EXISTS sp_DatosNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_DatosNotaDeCredito(IN pNotaDeCredito INT)
BEGIN
    SELECT n.IdNDCE, n.Almacen, n.Cliente, n.Moneda, n.TipoCambio, n.FormaDePago, n.UUID, d.IdVentaE, d.IdVentaD,
           NULL AS ClaveProdServ, v.Producto, v.Descripcion, d.CantidadDevuelta, v.Precio, v.Precio * d.CantidadDevuelta AS Importe
      FROM NotasDeCreditoE n
      JOIN NotasDeCreditoD d ON d.IdNDCE = n.IdNDCE
      JOIN VentasD v ON v.IdVentaD = d.IdVentaD
     WHERE n.IdNDCE = pNotaDeCredito
     ORDER BY d.IdNDCD;
END //
DELIMITER ;
