-- Una nota de crédito a cliente con su emisor (el almacén) y su receptor (el cliente), y su importe, el de sus
-- renglones (042 clsMantNDCCliente.DSConsultarInformacion, tabla NDC de la impresión 019 frmRptNDC).
DROP PROCEDURE IF EXISTS sp_DatosNotaDeCreditoE;
DELIMITER //
CREATE PROCEDURE sp_DatosNotaDeCreditoE(IN pIdNDCE INT)
BEGIN
    SELECT n.IdNDCE, n.Descripcion, n.Almacen, n.Serie, n.Folio, n.UUID, n.Moneda, n.TipoCambio,
           DATE_FORMAT(n.FechaNDC, '%Y-%m-%d') AS fecha,
           a.RFC AS Emisor_rfc, a.Nombre AS Emisor_nombre,
           n.Cliente AS Receptor_numero, c.RFC AS Receptor_rfc, c.Nombre AS Receptor_nombre,
           (SELECT SUM(v.Importe * d.CantidadDevuelta / v.Cantidad) FROM NotasDeCreditoD d
              JOIN VentasD v ON v.IdVentaD = d.IdVentaD WHERE d.IdNDCE = n.IdNDCE) AS SubTotal
      FROM NotasDeCreditoE n
      LEFT JOIN AVI002ALM a ON a.Almacen = n.Almacen
      LEFT JOIN AVI023CLI c ON c.Cliente = n.Cliente
     WHERE n.IdNDCE = pIdNDCE;
END //
DELIMITER ;
