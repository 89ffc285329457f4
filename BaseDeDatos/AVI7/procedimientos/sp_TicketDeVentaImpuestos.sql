-- Los impuestos de una venta sumados por impuesto, tipo de factor y tasa (042 clsRSTicketDS.RSTicketDS, tabla
-- Impuestos del ticket de 107).
DROP PROCEDURE IF EXISTS sp_TicketDeVentaImpuestos;
DELIMITER //
CREATE PROCEDURE sp_TicketDeVentaImpuestos(IN pIdVentaE INT)
BEGIN
    SELECT Impuesto, TipoFactor, TasaOCuota, SUM(Importe) AS Importe
      FROM VentasDImpuestos
     WHERE IdVentaE = pIdVentaE
     GROUP BY Impuesto, TipoFactor, TasaOCuota
     ORDER BY Impuesto, TasaOCuota;
END //
DELIMITER ;
