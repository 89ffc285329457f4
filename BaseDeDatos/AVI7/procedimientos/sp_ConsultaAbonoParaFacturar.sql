-- Una parcialidad de una venta a crédito con su factura vigente (no cancelada), vacía si no la tiene
-- (042 clsMantCXC.ConsultaAbonoParaFacturar; 044 ucCancelarFacturas).
DROP PROCEDURE IF EXISTS sp_ConsultaAbonoParaFacturar;
DELIMITER //
CREATE PROCEDURE sp_ConsultaAbonoParaFacturar(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT c.IdVentaE, c.NumeroDePago AS IdAbonoE, f.IdFacturaE, f.Serie, f.Folio, f.Version AS VersionCFDI, f.UUID
      FROM CalendarioDePagos c
      LEFT JOIN Comprobante40 f ON f.IdFacturaE = (SELECT MAX(g.IdFacturaE) FROM Comprobante40 g
                                                    WHERE g.IdVentaE = c.IdVentaE AND g.IdAbonoE = c.NumeroDePago
                                                      AND COALESCE(g.NombreCXML, '') NOT LIKE 'RCancelacion%')
     WHERE c.IdVentaE = pIdVentaE AND c.NumeroDePago = pIdAbonoE;
END //
DELIMITER ;
