-- Lo que se debe a proveedores al día dado: vencido antes, que vence ese día y que vence después
-- (042 clsMantCXP.ConsultaAdeudosRHF y DSInformacionDeCXP, tabla Resumen).
DROP PROCEDURE IF EXISTS sp_ObtieneCXPRetActFut;
DELIMITER //
CREATE PROCEDURE sp_ObtieneCXPRetActFut(IN pFecha DATETIME)
BEGIN
    SELECT IFNULL(SUM(CASE WHEN DATE(g.FechaProgramada) < DATE(pFecha) THEN (g.TotalAPagar - g.ImporteDelPago) * x.TipoCambio END), 0) AS TotalPorPagarRetrasado,
           IFNULL(SUM(CASE WHEN DATE(g.FechaProgramada) = DATE(pFecha) THEN (g.TotalAPagar - g.ImporteDelPago) * x.TipoCambio END), 0) AS TotalAPagarHoy,
           IFNULL(SUM(CASE WHEN DATE(g.FechaProgramada) > DATE(pFecha) THEN (g.TotalAPagar - g.ImporteDelPago) * x.TipoCambio END), 0) AS TotalPorPagarFuturo
      FROM AVI016CPG g
      JOIN AVI016CXP x ON x.IdCompraE = g.IdCompraE
     WHERE x.Cancelada = 0 AND g.TotalAPagar > g.ImporteDelPago;
END //
DELIMITER ;
