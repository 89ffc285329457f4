-- La factura vigente (no cancelada) de una venta, vacía si no la tiene (042
-- clsMantOpCaja.ActualizarVentaParaReimpresion; 044 refresca con ella el renglón de la venta).
DROP PROCEDURE IF EXISTS sp_ActualizarVentaParaReimpresion;
DELIMITER //
CREATE PROCEDURE sp_ActualizarVentaParaReimpresion(IN pIdVentaE INT)
BEGIN
    SELECT v.IdVentaE, f.IdFacturaE, f.Serie AS `Letra de factura`, f.Folio AS `Numero de factura`, f.Version AS VersionDeFactura, f.UUID
      FROM VentasE v
      LEFT JOIN Comprobante40 f ON f.IdFacturaE = (SELECT MAX(g.IdFacturaE) FROM Comprobante40 g
                                                    WHERE g.IdVentaE = v.IdVentaE AND g.IdAbonoE = 0 AND COALESCE(g.NombreCXML, '') NOT LIKE 'RCancelacion%')
     WHERE v.IdVentaE = pIdVentaE;
END //
DELIMITER ;
