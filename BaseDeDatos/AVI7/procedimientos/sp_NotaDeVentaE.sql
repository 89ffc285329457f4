-- Encabezado de la nota de una venta (042 clsMantNotas.DSNotaPorVenta, tabla NDVE de 007): la venta, su
-- almacén, caja, cliente, pago y total, y la política de devolución de la caja (Politica).
DROP PROCEDURE IF EXISTS sp_NotaDeVentaE;
DELIMITER //
CREATE PROCEDURE sp_NotaDeVentaE(IN pIdVentaE INT)
BEGIN
    SELECT e.IdVentaE, e.FechaDeVenta, e.Almacen, e.Caja, e.Cliente, e.Usuario, e.MetodoDePago, e.FormaDePago,
           c.IdPoliticaE AS Politica, (SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = e.IdVentaE) AS Total
      FROM VentasE e
      LEFT JOIN AVI022CAJ c ON c.Almacen = e.Almacen AND c.Caja = e.Caja
     WHERE e.IdVentaE = pIdVentaE;
END //
DELIMITER ;
