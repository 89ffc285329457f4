-- Los CFDI relacionados de una factura para sus impresos (042 clsDSFactura40.DSConsultarInformacion,
-- tabla Relacionados), como los grabó sp_GrabarUUIDRelacionados40.
DROP PROCEDURE IF EXISTS sp_ReporteDeUUIDRelacionados40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeUUIDRelacionados40(IN pIdFacturaE INT)
BEGIN
    SELECT IdFacturaE, TipoDeRelacion AS TipoRelacion, UUID
      FROM Comprobante40UUIDRelacionados WHERE IdFacturaE = pIdFacturaE ORDER BY UUID;
END //
DELIMITER ;
