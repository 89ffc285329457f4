-- Las ventas de una caja en un día para su corte (042 clsDSCorteDeCaja.DSCorteDeCaja, tabla
-- Ventas de 060 ucCorteDeCaja): importe de la venta por sus renglones y, a crédito (PPD), lo
-- pagado al vender como anticipo y el resto como saldo. OperacionCancelada separa las canceladas.
DROP PROCEDURE IF EXISTS sp_CorteDeCajaVentas;
DELIMITER //
CREATE PROCEDURE sp_CorteDeCajaVentas(IN pAlmacen INT, IN pCaja INT, IN pFecha DATE)
BEGIN
    SELECT v.IdVentaE, v.Moneda, v.TipoCambio, t.Ventas, t.VentasMN, v.MetodoDePago AS MDP,
           IF(v.MetodoDePago = 'PPD', 'PAGO EN PARCIALIDADES O DIFERIDO', 'PAGO EN UNA SOLA EXHIBICION') AS MDPDescripcion,
           v.OperacionCancelada,
           IF(v.MetodoDePago = 'PPD', p.Pagado, 0) AS Anticipo, IF(v.MetodoDePago = 'PPD', p.PagadoMN, 0) AS AnticipoMN,
           IF(v.MetodoDePago = 'PPD', t.Ventas - p.Pagado, 0) AS Saldo, IF(v.MetodoDePago = 'PPD', t.VentasMN - p.PagadoMN, 0) AS SaldoMN
      FROM VentasE v
      JOIN (SELECT IdVentaE, SUM(Importe) AS Ventas, SUM(ImporteMN) AS VentasMN FROM VentasD GROUP BY IdVentaE) t ON t.IdVentaE = v.IdVentaE
      LEFT JOIN (SELECT IdVentaE, SUM(Pagado) AS Pagado, SUM(PagadoMN) AS PagadoMN FROM Pagos WHERE IdAbonoE = 0 GROUP BY IdVentaE) p ON p.IdVentaE = v.IdVentaE
     WHERE v.Almacen = pAlmacen AND v.Caja = pCaja AND DATE(v.FechaDeVenta) = pFecha
     ORDER BY v.IdVentaE;
END //
DELIMITER ;
