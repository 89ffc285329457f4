-- Los abonos a proveedores del día dado: los que vencen hasta ese día y se deben todavía, y los
-- pagados ese día, con lo pagado y lo que queda (042 clsMantCXP.DSInformacionDeCXP, tabla Matriz).
DROP PROCEDURE IF EXISTS sp_ObtieneMatrizDeCXP;
DELIMITER //
CREATE PROCEDURE sp_ObtieneMatrizDeCXP(IN pFecha DATETIME)
BEGIN
    SELECT c.Proveedor, p.Nombre, g.IdCompraE AS Compra, g.IdAbonoE AS Abono, g.FechaProgramada AS Vence,
           x.Moneda, g.TotalAPagar AS Importe, g.ImporteDelPago AS Pagado,
           g.TotalAPagar - g.ImporteDelPago AS Saldo, g.FechaPago AS `Fecha de pago`
      FROM AVI016CPG g
      JOIN AVI016CXP x ON x.IdCompraE = g.IdCompraE
      JOIN AVI014COM c ON c.IdCompraE = g.IdCompraE
      JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
     WHERE x.Cancelada = 0
       AND ((DATE(g.FechaProgramada) <= DATE(pFecha) AND g.TotalAPagar > g.ImporteDelPago)
            OR DATE(g.FechaPago) = DATE(pFecha))
     ORDER BY p.Nombre, g.IdCompraE, g.IdAbonoE;
END //
DELIMITER ;
