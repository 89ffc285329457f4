-- Los renglones de una nota de crédito a cliente con su encabezado (042 clsFacturacion.DSDatosParaNotaDeCredito40,
-- tabla NDC del CFDI de la nota en 059 clsNotaDeCredito40): lo devuelto de cada renglón de venta, a su precio; y
-- con los nombres que lee la cancelación de la nota (042 clsMantNDCCliente.DSObtenerInformacionNDC, 065 ucCancelarNDC).
DROP PROCEDURE IF EXISTS sp_DatosNotaDeCredito;
DELIMITER //
CREATE PROCEDURE sp_DatosNotaDeCredito(IN pNotaDeCredito INT)
BEGIN
    SELECT n.IdNDCE, n.Almacen, n.Cliente, n.Moneda, n.TipoCambio, n.FormaDePago, n.UUID, d.IdVentaE, d.IdVentaD,
           NULL AS ClaveProdServ, v.Producto, v.Descripcion, d.CantidadDevuelta, v.Precio, v.Precio * d.CantidadDevuelta AS Importe,
           IF(n.ValorAplicado > 0, 'A', '') AS NotaAplicada, n.NotaPorSobrante, NULL AS IdNDCEO, n.Descripcion AS DescripcionNDC,
           DATE(n.FechaNDC) AS FechaNDC, DATE_FORMAT(IFNULL(n.Hora, n.FechaNDC), '%H:%i:%s') AS HoraNDC, c.Nombre, n.Cancelada AS NotaCancelada,
           n.MotivoCancelacion, DATE(n.FechaCancelacion) AS FechaCacelacion, DATE_FORMAT(n.FechaCancelacion, '%H:%i:%s') AS HoraCancelacion, n.Usuario
      FROM NotasDeCreditoE n
      JOIN AVI023CLI c ON c.Cliente = n.Cliente
      JOIN NotasDeCreditoD d ON d.IdNDCE = n.IdNDCE
      JOIN VentasD v ON v.IdVentaD = d.IdVentaD
     WHERE n.IdNDCE = pNotaDeCredito
     ORDER BY d.IdNDCD;
END //
DELIMITER ;
