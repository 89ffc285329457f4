-- Los CFDI relacionados de una factura para sus impresos (042 clsDSFactura40.DSConsultarInformacion,
-- tabla Relacionados). Ninguna tabla guarda aún relaciones: no devuelve renglones.
DROP PROCEDURE IF EXISTS sp_ReporteDeUUIDRelacionados40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeUUIDRelacionados40(IN pIdFacturaE INT)
BEGIN
    SELECT f.IdFacturaE, CAST(NULL AS CHAR(2)) AS TipoRelacion, CAST(NULL AS CHAR(36)) AS UUID
      FROM Comprobante40 f WHERE f.IdFacturaE = pIdFacturaE AND FALSE;
END //
DELIMITER ;
