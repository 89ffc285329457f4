-- Las ventas (y su factura) de las que salen los renglones de una nota de crédito (019 frmRptNDC, subreporte
-- rptUUIDRelacionados, por 042 clsMantNDCCliente.DSConsultarInformacion).
DROP PROCEDURE IF EXISTS sp_ReporteDeUUIDRelacionadosNDC40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeUUIDRelacionadosNDC40(IN pNotaDeCredito INT)
BEGIN
    SELECT DISTINCT e.IdVentaE, e.LetraDeFactura, e.NumeroDeFactura
      FROM NotasDeCreditoD d JOIN VentasE e ON e.IdVentaE = d.IdVentaE
     WHERE d.IdNDCE = pNotaDeCredito
     ORDER BY e.IdVentaE;
END //
DELIMITER ;
