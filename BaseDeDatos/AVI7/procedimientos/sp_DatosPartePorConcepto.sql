-- Las partes de los renglones de una venta para su factura (042 clsAVI7N.clsFacturacion.DSDatosParaFacturar40, tabla ParteXConcepto).
-- Ninguna tabla los guarda aún: no devuelve renglones.
DROP PROCEDURE IF EXISTS sp_DatosPartePorConcepto;
DELIMITER //
CREATE PROCEDURE sp_DatosPartePorConcepto(IN pIdVentaE INT)
BEGIN
    SELECT d.IdVentaD AS Secuencia, CAST(NULL AS CHAR(8)) AS ClaveProdServ, CAST(NULL AS DECIMAL(18,6)) AS Cantidad
      FROM VentasD d WHERE d.IdVentaE = pIdVentaE AND FALSE;
END //
DELIMITER ;
