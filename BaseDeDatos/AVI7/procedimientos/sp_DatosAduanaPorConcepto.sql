-- Los números de pedimento de los renglones de una venta para su factura (042 clsAVI7N.clsFacturacion.DSDatosParaFacturar40, tabla AduanaXConcepto).
-- Ninguna tabla los guarda aún: no devuelve renglones.
DROP PROCEDURE IF EXISTS sp_DatosAduanaPorConcepto;
DELIMITER //
CREATE PROCEDURE sp_DatosAduanaPorConcepto(IN pIdVentaE INT)
BEGIN
    SELECT d.IdVentaD AS Secuencia, CAST(NULL AS CHAR(21)) AS NumeroPedimento
      FROM VentasD d WHERE d.IdVentaE = pIdVentaE AND FALSE;
END //
DELIMITER ;
