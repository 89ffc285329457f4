-- Los CFDI con los que se relaciona la factura de una venta para su factura (042 clsAVI7N.clsFacturacion.DSDatosParaFacturar40, tabla UUIDRelacionados).
-- Ninguna tabla los guarda aún: no devuelve renglones.
DROP PROCEDURE IF EXISTS sp_DatosUUIDRelacionados;
DELIMITER //
CREATE PROCEDURE sp_DatosUUIDRelacionados(IN pIdVentaE INT)
BEGIN
    SELECT CAST(NULL AS CHAR(2)) AS TipoDeRelacion, CAST(NULL AS CHAR(36)) AS UUID
      FROM VentasD d WHERE d.IdVentaE = pIdVentaE AND FALSE;
END //
DELIMITER ;
