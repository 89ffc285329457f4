-- Los impuestos de la venta que corresponden a lo pagado en una parcialidad: los trasladados de sus
-- renglones (VentasDImpuestos) por impuesto, factor y tasa, en la proporción de lo pagado al total de su
-- factura (042 clsFacturacion.DSDatosParaFacturar40PPD, tablas PAGIRT y PAGIRT0; 059 lee la tasa en por
-- ciento, el nombre del impuesto en ImpuestoDR y su clave del SAT en ClaveImpuestoDR).
DROP PROCEDURE IF EXISTS sp_ConsultaPAGIRTPorIdVentaEeIdAbonoE;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPAGIRTPorIdVentaEeIdAbonoE(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    DECLARE vTotal, vPagado DECIMAL(18,6);
    SELECT f.Total INTO vTotal FROM Comprobante40 f
     WHERE f.IdFacturaE = (SELECT MAX(g.IdFacturaE) FROM Comprobante40 g
                            WHERE g.IdVentaE = pIdVentaE AND g.IdAbonoE = 0
                              AND COALESCE(g.NombreCXML, '') NOT LIKE 'RCancelacion%');
    SELECT IFNULL(SUM(Pagado), 0) INTO vPagado FROM Pagos WHERE IdVentaE = pIdVentaE AND IdAbonoE = pIdAbonoE;
    SELECT pIdAbonoE AS IdAbonoE, 'T' AS TipoDeImpuesto,
           CASE i.Impuesto WHEN '001' THEN 'ISR' WHEN '002' THEN 'IVA' WHEN '003' THEN 'IEPS' END AS ImpuestoDR,
           i.Impuesto AS ClaveImpuestoDR, i.TipoFactor AS TipoFactorDR, i.TasaOCuota * 100 AS TasaOCuotaDR,
           ROUND(SUM(d.Importe) * vPagado / vTotal, 2) AS BaseDR, ROUND(SUM(i.Importe) * vPagado / vTotal, 2) AS ImporteDR,
           0 AS PorcentajeDR
      FROM VentasDImpuestos i JOIN VentasD d ON d.IdVentaD = i.IdVentaD
     WHERE i.IdVentaE = pIdVentaE AND vTotal > 0
     GROUP BY i.Impuesto, i.TipoFactor, i.TasaOCuota;
END //
DELIMITER ;
