-- Los CFDI con los que se relaciona la factura de una venta para su factura (042 clsAVI7N.clsFacturacion.
-- DSDatosParaFacturar40, tabla UUIDRelacionados), como los grabó sp_UUIDsRelacionados.
DROP PROCEDURE IF EXISTS sp_DatosUUIDRelacionados;
DELIMITER //
CREATE PROCEDURE sp_DatosUUIDRelacionados(IN pIdVentaE INT)
BEGIN
    SELECT TipoDeRelacion, UUID FROM VentasUUIDRelacionados WHERE IdVentaE = pIdVentaE ORDER BY Consecutivo;
END //
DELIMITER ;
