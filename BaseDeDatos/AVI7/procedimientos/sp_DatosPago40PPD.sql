-- Los pagos de una venta (IdAbonoE 0) o de un abono, una fila por forma de pago, para su factura (042
-- clsAVI7N.clsFacturacion.DSDatosParaFacturar40, tabla DatosPago; 059 ObtenerFormaDePago toma la forma, moneda y
-- tipo de cambio del mayor, y lee sus importes y tipo de cambio como Double).
DROP PROCEDURE IF EXISTS sp_DatosPago40PPD;
DELIMITER //
CREATE PROCEDURE sp_DatosPago40PPD(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT p.IdVentaE, p.IdAbonoE, p.MetodoDePago AS MetodoDePagoP, p.FormaDePagoP, p.MonedaP,
           CAST(p.TipoCambioP AS DOUBLE) AS TipoCambioP, CAST(p.Pagado AS DOUBLE) AS Pagado,
           CAST(p.PagadoMN AS DOUBLE) AS PagadoMN, p.FechaPago, p.NumOperacion
      FROM Pagos p
     WHERE p.IdVentaE = pIdVentaE AND p.IdAbonoE = pIdAbonoE
     ORDER BY p.IdPagoE;
END //
DELIMITER ;
