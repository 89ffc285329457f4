-- Una factura para sus impresos (042 clsDSFactura40.DSConsultarInformacion, tabla Factura; 048 el
-- acuse de cancelación): la venta, la fecha como la lleva el CFDI (los impresos nombran con ella sus
-- archivos), el almacén emisor con su RFC y el prefijo de sus reportes (067) y el
-- cliente receptor.
DROP PROCEDURE IF EXISTS sp_ReporteDeFacturacion40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeFacturacion40(IN pIdFacturaE INT)
BEGIN
    SELECT f.IdFacturaE, f.IdVentaE, f.IdAbonoE, v.Almacen, a.RFC AS Emisor_rfc, a.Nombre AS Emisor_nombre,
           v.Cliente AS Receptor_numero, c.RFC AS Receptor_rfc, c.Nombre AS Receptor_nombre,
           f.Version, f.Serie, f.Folio, DATE_FORMAT(f.Fecha, '%Y-%m-%dT%H:%i:%s') AS fecha, f.Total, v.Moneda, f.UUID,
           a.Prefijo
      FROM Comprobante40 f
      JOIN VentasE v ON v.IdVentaE = f.IdVentaE
      LEFT JOIN AVI002ALM a ON a.Almacen = v.Almacen
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     WHERE f.IdFacturaE = pIdFacturaE;
END //
DELIMITER ;
