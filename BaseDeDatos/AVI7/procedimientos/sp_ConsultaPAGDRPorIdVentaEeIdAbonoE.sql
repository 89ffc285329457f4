-- El documento relacionado de una parcialidad: la factura vigente (no cancelada) de la venta a crédito, con
-- su UUID, serie, folio y moneda, el saldo antes de la parcialidad (su total menos lo pagado en las
-- anteriores), lo pagado en ella y el saldo que deja (042 clsFacturacion.DSDatosParaFacturar40PPD, tablas
-- PAGDR y PAGDR0; 059 ArmarYRegistrarLaFactura40PPD: IdAbonoE es el número de parcialidad).
DROP PROCEDURE IF EXISTS sp_ConsultaPAGDRPorIdVentaEeIdAbonoE;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPAGDRPorIdVentaEeIdAbonoE(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    DECLARE vAnterior, vPagado DECIMAL(18,6);
    SELECT IFNULL(SUM(Pagado), 0) INTO vAnterior FROM Pagos WHERE IdVentaE = pIdVentaE AND IdAbonoE < pIdAbonoE;
    SELECT IFNULL(SUM(Pagado), 0) INTO vPagado FROM Pagos WHERE IdVentaE = pIdVentaE AND IdAbonoE = pIdAbonoE;
    SELECT pIdAbonoE AS IdAbonoE, f.UUID AS IdDocumento, f.Serie, f.Folio, IFNULL(f.Moneda, 'MXN') AS MonedaDR,
           CAST(1 AS DECIMAL(18,6)) AS EquivalenciaDR, f.Total - vAnterior AS ImpSaldoAnt, vPagado AS ImpPagado,
           f.Total - vAnterior - vPagado AS ImpSaldoInsoluto
      FROM Comprobante40 f
     WHERE f.IdFacturaE = (SELECT MAX(g.IdFacturaE) FROM Comprobante40 g
                            WHERE g.IdVentaE = pIdVentaE AND g.IdAbonoE = 0
                              AND COALESCE(g.NombreCXML, '') NOT LIKE 'RCancelacion%');
END //
DELIMITER ;
