-- Las facturas (CFDI de ingreso, Comprobante40) de las ventas de las que viene una nota de crédito a cliente, con su
-- UUID (042 clsFacturacion.DSDatosParaNotaDeCredito40, tabla FOrigenI: los CFDI relacionados de la nota).
DROP PROCEDURE IF EXISTS sp_InformacionFacturasOrigenTipoI;
DELIMITER //
CREATE PROCEDURE sp_InformacionFacturasOrigenTipoI(IN pNotaDeCredito INT)
BEGIN
    SELECT DISTINCT c.IdFacturaE, c.IdVentaE, c.Serie, c.Folio, c.UUID
      FROM NotasDeCreditoD d JOIN Comprobante40 c ON c.IdVentaE = d.IdVentaE
     WHERE d.IdNDCE = pNotaDeCredito AND c.UUID IS NOT NULL
     ORDER BY c.IdFacturaE;
END //
DELIMITER ;
