-- Los abonos de una cuenta por pagar con lo pagado en cada uno (042 clsMantCXP.ConsultaPagosXCompra).
DROP PROCEDURE IF EXISTS sp_ConsultaPagosPorCompra;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPagosPorCompra(IN pIdCompra INT)
BEGIN
    SELECT g.IdAbonoE, g.FechaProgramada, g.FormaDePago, f.Descripcion AS DescripcionFDP, g.TotalAPagar,
           g.FechaPago, g.ImporteDelPago
      FROM AVI016CPG g
      LEFT JOIN SAT.SATFormaDePago f ON f.FormaDePago = g.FormaDePago
     WHERE g.IdCompraE = pIdCompra
     ORDER BY g.IdAbonoE;
END //
DELIMITER ;
