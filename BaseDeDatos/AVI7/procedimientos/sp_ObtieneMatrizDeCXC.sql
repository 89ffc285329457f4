-- La matriz de cobranza diaria (042 clsMantCXC.DSInformacionDeCobranza, tabla Matriz; 009
-- ucCXCDiaria): un renglón por venta a crédito con parcialidades por cobrar, sus columnas fijas en
-- el orden que lee el control y una columna por fecha de pago ('yyyy-MM-dd') cuya celda lleva la
-- fecha cuando esa parcialidad de la venta aún debe. Lo abonado salda las parcialidades en orden;
-- IdAbonoE es la primera parcialidad que aún debe y TotalACobrar lo que debe de ella (lo que 009
-- cobra con un clic en la fila).
DROP PROCEDURE IF EXISTS sp_ObtieneMatrizDeCXC;
DELIMITER //
CREATE PROCEDURE sp_ObtieneMatrizDeCXC(IN pFecha DATETIME)
BEGIN
    DROP TEMPORARY TABLE IF EXISTS tmpCXC;
    CREATE TEMPORARY TABLE tmpCXC AS
    SELECT k.IdVentaE, k.NumeroDePago, DATE_FORMAT(k.FechaDePago, '%Y-%m-%d') AS Fecha,
           GREATEST(0, LEAST(k.Importe, SUM(k.Importe) OVER (PARTITION BY k.IdVentaE ORDER BY k.NumeroDePago)
               - COALESCE((SELECT SUM(a.Pagado) FROM Pagos a WHERE a.IdVentaE = k.IdVentaE AND a.IdAbonoE > 0), 0))) AS Debe
      FROM CalendarioDePagos k
      JOIN VentasE v ON v.IdVentaE = k.IdVentaE
     WHERE v.OperacionCancelada = 0;
    DELETE FROM tmpCXC WHERE Debe <= 0;

    SELECT GROUP_CONCAT(DISTINCT CONCAT('MAX(CASE WHEN t.Fecha = ''', Fecha, ''' THEN t.Fecha ELSE '''' END) AS `', Fecha, '`') ORDER BY Fecha)
      INTO @columnas FROM tmpCXC;
    SET @sql = CONCAT(
        'SELECT v.Cliente, c.Nombre, v.IdVentaE AS Credito, p.Monto AS ImporteVenta, p.MontoMN AS ImporteVentaMN, ',
        '0 AS Anticipo, 0 AS AnticipoMN, p.Monto AS ACredito, p.MontoMN AS ACreditoMN, ',
        'MIN(t.NumeroDePago) AS IdAbonoE, '''' AS VFactura, '''' AS LFactura, '''' AS NFactura, ',
        'SUM(IF(t.NumeroDePago = t.Primera, t.Debe, 0)) AS TotalACobrar, SUM(IF(t.NumeroDePago = t.Primera, t.Debe, 0)) * v.TipoCambio AS TotalACobrarMN',
        IF(@columnas IS NULL, '', CONCAT(', ', @columnas)),
        ' FROM (SELECT x.*, MIN(x.NumeroDePago) OVER (PARTITION BY x.IdVentaE) AS Primera FROM tmpCXC x) t JOIN VentasE v ON v.IdVentaE = t.IdVentaE JOIN AVI023CLI c ON c.Cliente = v.Cliente',
        ' JOIN Pagos p ON p.IdVentaE = v.IdVentaE AND p.IdAbonoE = 0 AND p.MetodoDePago = ''PPD''',
        ' GROUP BY v.Cliente, c.Nombre, v.IdVentaE, p.Monto, p.MontoMN, v.TipoCambio ORDER BY c.Nombre, v.IdVentaE');
    PREPARE consulta FROM @sql;
    EXECUTE consulta;
    DEALLOCATE PREPARE consulta;
    DROP TEMPORARY TABLE tmpCXC;
END //
DELIMITER ;
