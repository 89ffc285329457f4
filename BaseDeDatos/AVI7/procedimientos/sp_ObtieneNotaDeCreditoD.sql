-- Los renglones de una nota de crédito a cliente con los de la venta de la que vienen (042
-- clsMantNotasDeCredito.DatosNotaDeCredito, tabla NDCD; 065 ucNotaDeCredito).
DROP PROCEDURE IF EXISTS sp_ObtieneNotaDeCreditoD;
DELIMITER //
CREATE PROCEDURE sp_ObtieneNotaDeCreditoD(IN pNotaDeCredito INT)
BEGIN
    SELECT d.IdNDCD, d.IdVentaE, d.IdVentaD, NULL AS ClaveProdServ, v.Producto, v.Descripcion, v.Cantidad, d.CantidadDevuelta,
           NULL AS ClaveUnidad, v.Moneda, v.Precio AS PrecioFinal, v.PrecioMN AS PrecioFinalMN, v.PorcentajeDeDescuento AS PorcentajeDescuento,
           v.Importe AS ImporteVenta, v.ImporteMN AS ImporteVentaMN, v.ListaDePrecios AS `Lista de precios`,
           v.NumeroDeSerie AS `Numero de serie`, NULL AS CuentaPredial
      FROM NotasDeCreditoD d JOIN VentasD v ON v.IdVentaD = d.IdVentaD
     WHERE d.IdNDCE = pNotaDeCredito
     ORDER BY d.IdNDCD;
END //
DELIMITER ;
