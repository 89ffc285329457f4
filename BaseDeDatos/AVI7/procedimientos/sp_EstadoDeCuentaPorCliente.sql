-- Estado de cuenta de un cliente (042 clsAVI7N.clsEstadoDeCuenta, tabla "EDC"; 091 ucEstadoDeCuenta).
-- Letra 'A': cada venta a crédito (su pago con método PPD, sin abono: 042 clsMantPagos.GrabarPago) es
-- un cargo por su monto; Abonos cuenta los pagos que ha recibido. Letra 'B': cada parcialidad de su
-- calendario de pagos, en su fecha, por su importe (no suma al adeudo). Letra 'C': cada pago a esa
-- venta (IdAbonoE mayor que cero) es un pago por lo pagado. Saldo es el acumulado de cargos menos
-- pagos en el orden de las fechas. Las ventas canceladas no cuentan.
DROP PROCEDURE IF EXISTS sp_EstadoDeCuentaPorCliente;
DELIMITER //
CREATE PROCEDURE sp_EstadoDeCuentaPorCliente(IN pCliente INT)
BEGIN
    SELECT Letra, IdVentaE, IdAbonoE, Fecha, DATE_FORMAT(Fecha, '%H:%i:%s.000') AS Hora, Almacen, Caja,
           Operacion, Abonos, Cargo, Abono, Pago, 0 AS Interes, 0 AS InteresM, 0 AS GastosC,
           0 AS BonificacionI, 0 AS BonificacionIM, 0 AS BonificacionGC,
           SUM(Cargo - Pago) OVER (ORDER BY Fecha, IdVentaE, Letra, IdAbonoE) AS Saldo, Usuario
      FROM (SELECT 'A' AS Letra, v.IdVentaE, 0 AS IdAbonoE, v.FechaDeVenta AS Fecha, v.Almacen,
                   COALESCE(v.Caja, 0) AS Caja, v.Operacion,
                   (SELECT COUNT(*) FROM Pagos a WHERE a.IdVentaE = v.IdVentaE AND a.IdAbonoE > 0) AS Abonos,
                   p.MontoMN AS Cargo, 0 AS Abono, 0 AS Pago, v.Usuario
              FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0
            UNION ALL
            SELECT 'B', v.IdVentaE, k.NumeroDePago, k.FechaDePago, 0, 0, 0, 0, 0, k.Importe, 0, v.Usuario
              FROM VentasE v JOIN CalendarioDePagos k ON k.IdVentaE = v.IdVentaE
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0
            UNION ALL
            SELECT 'C', v.IdVentaE, p.IdAbonoE, p.FechaPago, p.Almacen, p.Caja, v.Operacion, 0,
                   0, 0, p.PagadoMN, v.Usuario
              FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE > 0
             WHERE v.Cliente = pCliente AND v.OperacionCancelada = 0) m
     ORDER BY Fecha, IdVentaE, Letra, IdAbonoE;
END //
DELIMITER ;
