-- Los complementos de pago vigentes (timbrados, sin acuse de cancelación) de un cliente, una página a la vez, los más recientes
-- primero; pPageCount devuelve las páginas (042 clsFacturacion.DSFacturasEmitidasPorReceptorC; 001
-- frmUUIDEmisorCliente, que las ofrece para relacionarlas: 069 ucSeleccionDeImpresion al facturar una parcialidad, 009 y 097).
DROP PROCEDURE IF EXISTS sp_FacturasEmitidasPorReceptorC;
DELIMITER //
CREATE PROCEDURE sp_FacturasEmitidasPorReceptorC(IN pPageSize INT, IN pPageNumber INT, OUT pPageCount INT, IN pReceptor INT)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNumber, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount
      FROM Comprobante40 c JOIN VentasE v ON v.IdVentaE = c.IdVentaE
     WHERE v.Cliente = pReceptor AND c.IdAbonoE > 0 AND c.UUID IS NOT NULL AND IFNULL(c.NombreCXML, '') = '';
    SELECT c.IdFacturaE, c.IdAbonoE, DATE_FORMAT(c.Fecha, '%Y-%m-%dT%H:%i:%s') AS Fecha, c.Serie, c.Folio,
           c.UUID AS Complemento_UUID, c.Total
      FROM Comprobante40 c JOIN VentasE v ON v.IdVentaE = c.IdVentaE
     WHERE v.Cliente = pReceptor AND c.IdAbonoE > 0 AND c.UUID IS NOT NULL AND IFNULL(c.NombreCXML, '') = ''
     ORDER BY c.Fecha DESC, c.IdFacturaE DESC
     LIMIT vDesde, pPageSize;
END //
DELIMITER ;
