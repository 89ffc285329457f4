-- Los pagos recibidos por una parcialidad de una venta a crédito, una fila por forma de pago, para su
-- complemento de pagos (042 clsFacturacion.DSDatosParaFacturar40PPD, tabla PAGO; 059 ObtenerFormaDePago
-- toma la forma, moneda y tipo de cambio del mayor y lee sus importes y tipo de cambio como Double).
DROP PROCEDURE IF EXISTS sp_ConsultaPAGOPorIdVentaEeIdAbonoE;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPAGOPorIdVentaEeIdAbonoE(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT p.IdVentaE, p.IdAbonoE, p.FechaPago, p.MetodoDePago AS MetodoDePagoP, p.FormaDePagoP, p.MonedaP,
           CAST(p.TipoCambioP AS DOUBLE) AS TipoCambioP, CAST(p.Pagado AS DOUBLE) AS Pagado,
           CAST(p.PagadoMN AS DOUBLE) AS PagadoMN, p.NumOperacion
      FROM Pagos p
     WHERE p.IdVentaE = pIdVentaE AND p.IdAbonoE = pIdAbonoE
     ORDER BY p.IdPagoE;
END //
DELIMITER ;
