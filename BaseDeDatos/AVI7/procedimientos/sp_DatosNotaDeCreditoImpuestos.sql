-- Los impuestos de cada renglón devuelto en una nota de crédito a cliente, en la proporción devuelta del renglón
-- de venta (042 clsFacturacion.DSDatosParaNotaDeCredito40, tabla NdCImpuestos).
DROP PROCEDURE IF EXISTS sp_DatosNotaDeCreditoImpuestos;
DELIMITER //
CREATE PROCEDURE sp_DatosNotaDeCreditoImpuestos(IN pNotaDeCredito INT)
BEGIN
    SELECT d.IdVentaD, i.Impuesto, i.TipoFactor, i.TasaOCuota,
           v.Precio * d.CantidadDevuelta AS Base, i.Importe * d.CantidadDevuelta / v.Cantidad AS Importe
      FROM NotasDeCreditoD d
      JOIN VentasD v ON v.IdVentaD = d.IdVentaD
      JOIN VentasDImpuestos i ON i.IdVentaD = d.IdVentaD
     WHERE d.IdNDCE = pNotaDeCredito
     ORDER BY d.IdNDCD;
END //
DELIMITER ;
