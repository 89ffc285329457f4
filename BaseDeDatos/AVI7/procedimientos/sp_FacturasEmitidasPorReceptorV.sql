-- Las facturas de venta vigentes (timbradas y sin acuse de cancelación) de un cliente, una página a la vez, las más recientes
-- primero; pPageCount devuelve las páginas (042 clsFacturacion.DSFacturasEmitidasPorReceptorV; 001
-- frmUUIDEmisorCliente, que las ofrece para relacionarlas: 044 frmMotivo, sustitución de una factura cancelada por el motivo 01).
DROP PROCEDURE IF EXISTS sp_FacturasEmitidasPorReceptorV;
DELIMITER //
CREATE PROCEDURE sp_FacturasEmitidasPorReceptorV(IN pPageSize INT, IN pPageNumber INT, OUT pPageCount INT, IN pReceptor INT)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNumber, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount
      FROM Comprobante40 c JOIN VentasE v ON v.IdVentaE = c.IdVentaE
     WHERE v.Cliente = pReceptor AND c.IdAbonoE = 0 AND c.UUID IS NOT NULL AND IFNULL(c.NombreCXML, '') = '';
    SELECT c.IdFacturaE, c.IdAbonoE, DATE_FORMAT(c.Fecha, '%Y-%m-%dT%H:%i:%s') AS Fecha, c.Serie, c.Folio,
           c.UUID AS Complemento_UUID, c.Total
      FROM Comprobante40 c JOIN VentasE v ON v.IdVentaE = c.IdVentaE
     WHERE v.Cliente = pReceptor AND c.IdAbonoE = 0 AND c.UUID IS NOT NULL AND IFNULL(c.NombreCXML, '') = ''
     ORDER BY c.Fecha DESC, c.IdFacturaE DESC
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
