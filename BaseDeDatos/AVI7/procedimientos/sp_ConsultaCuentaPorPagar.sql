-- La cuenta por pagar de una compra con su método y forma de pago y su periodo (042 clsMantCompras.
-- DSConsultaCompraImpuestosCXPyCalendario, tabla CXP).
DROP PROCEDURE IF EXISTS sp_ConsultaCuentaPorPagar;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCuentaPorPagar(IN pIdCompraE INT)
BEGIN
    SELECT x.IdCompraE, x.TotalAPagar AS ImporteCompra, c.MetodoDePago, IFNULL(m.Descripcion, '') AS MetodoDePagoDescripcion,
           c.FormaDePago, IFNULL(f.Descripcion, '') AS FormaDePagoDescripcion, x.Anticipo, x.CantidadDeAbonos,
           IFNULL(x.PeriodoDeTiempo, 0) AS PeriodoDeTiempo, IFNULL(t.Descripcion, '') AS PeriodoDeTiempoDescripcion,
           x.APartirDe, x.Moneda, x.TipoCambio
      FROM AVI016CXP x
      JOIN AVI014COM c ON c.IdCompraE = x.IdCompraE
      LEFT JOIN SAT.SATMetodoDePago m ON m.MetodoDePago = c.MetodoDePago
      LEFT JOIN SAT.SATFormaDePago f ON f.FormaDePago = c.FormaDePago
      LEFT JOIN PeriodosDeTiempo t ON t.Periodo = x.PeriodoDeTiempo
     WHERE x.IdCompraE = pIdCompraE;
END //
DELIMITER ;
