-- Las formas de pago de una venta (IdAbonoE 0) o de un abono, con la descripción de cada forma
-- (042 clsMantPagos.FormasDePagoPorIdVentaEeIdAbonoE; 061 ucConsultaFDPAbonoVenta).
DROP PROCEDURE IF EXISTS sp_FormasDePagoPorIdVentaEeIdAbonoE;
DELIMITER //
CREATE PROCEDURE sp_FormasDePagoPorIdVentaEeIdAbonoE(IN pIdVentaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT p.IdVentaE, p.IdAbonoE, p.IdPagoE, p.FormaDePagoP, COALESCE(f.Descripcion, p.FormaDePagoP) AS DescripcionFDP,
           p.MonedaP, p.MonedaP AS DescripcionMoneda, p.TipoCambioP, p.Pagado, p.PagadoMN, p.Monto, p.MontoMN,
           p.FechaPago, p.NumOperacion
      FROM Pagos p
      LEFT JOIN FormasDePago f ON f.FormaDePago = CAST(p.FormaDePagoP AS UNSIGNED)
     WHERE p.IdVentaE = pIdVentaE AND p.IdAbonoE = pIdAbonoE
     ORDER BY p.IdPagoE;
END //
DELIMITER ;
