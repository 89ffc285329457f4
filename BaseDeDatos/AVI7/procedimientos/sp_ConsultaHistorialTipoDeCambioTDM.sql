-- El tipo de cambio de una moneda vigente en una fecha ('dd-MM-yyyy') y hora: el último registrado hasta
-- entonces en HistoricoMonedas, con los decimales de la moneda del SAT (042 clsAVI7N.clsFacturacion.
-- DSDatosParaFacturar40, tabla TipoDeCambio; 059 toma ValorDeCompra y Decimales).
DROP PROCEDURE IF EXISTS sp_ConsultaHistorialTipoDeCambioTDM;
DELIMITER //
CREATE PROCEDURE sp_ConsultaHistorialTipoDeCambioTDM(IN pMoneda VARCHAR(3), IN pFecha VARCHAR(10), IN pHora VARCHAR(8))
BEGIN
    SELECT h.Moneda, h.Fecha, h.Hora, h.ValorDeCompra, h.ValorDeVenta, h.ValorPromedio, m.Decimales
      FROM HistoricoMonedas h
      LEFT JOIN SAT.SATMoneda m ON m.Moneda = h.Moneda
     WHERE h.Moneda = pMoneda
       AND TIMESTAMP(h.Fecha, h.Hora) <= TIMESTAMP(STR_TO_DATE(pFecha, '%d-%m-%Y'), pHora)
     ORDER BY h.Fecha DESC, h.Hora DESC
     LIMIT 1;
END //
DELIMITER ;
