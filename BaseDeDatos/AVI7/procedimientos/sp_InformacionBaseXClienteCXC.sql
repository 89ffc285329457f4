-- Un cliente con su límite de crédito y lo que le queda disponible: el límite menos el saldo de sus
-- ventas a crédito (042 clsMantClientes.DSInformacionGeneralCliente, tabla "Disponible"; la caja
-- 089 avisa con ellos); su nombre, domicilio y las fechas de su última compra y su último abono (042
-- clsMantCXC.DSConsultaInformacionBaseXClienteCXC, tabla "BaseCXC", que 056 ucCajaAbonos muestra).
DROP PROCEDURE IF EXISTS sp_InformacionBaseXClienteCXC;
DELIMITER //
CREATE PROCEDURE sp_InformacionBaseXClienteCXC(IN pCliente INT)
BEGIN
    SELECT c.Cliente, c.`Limite de credito` AS LimiteDeCredito,
           c.`Limite de credito` - COALESCE((SELECT SUM(p.MontoMN) FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE
                                              WHERE v.Cliente = c.Cliente AND v.OperacionCancelada = 0
                                                AND p.IdAbonoE = 0 AND p.MetodoDePago = 'PPD'), 0)
                                   + COALESCE((SELECT SUM(p.PagadoMN) FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE
                                              WHERE v.Cliente = c.Cliente AND v.OperacionCancelada = 0 AND p.IdAbonoE > 0), 0) AS Disponible,
           c.Nombre, c.Calle, c.NoExterior, c.NoInterior, m.Descripcion AS NombreMunicipio, e.Nombre AS NombreEstado,
           s.Descripcion AS NombrePais,
           COALESCE(DATE_FORMAT((SELECT MAX(v.FechaDeVenta) FROM VentasE v WHERE v.Cliente = c.Cliente AND v.OperacionCancelada = 0), '%d-%m-%Y'), '') AS FechaUltimaCompra,
           (SELECT MAX(p.FechaPago) FROM VentasE v JOIN Pagos p ON p.IdVentaE = v.IdVentaE
             WHERE v.Cliente = c.Cliente AND p.IdAbonoE > 0) AS FechaUltimoPago
      FROM AVI023CLI c
      LEFT JOIN SAT.SATPais s ON s.Pais = c.Pais
      LEFT JOIN SAT.SATEstado e ON e.Pais = c.Pais AND e.Estado = c.Estado
      LEFT JOIN SAT.SATMunicipio m ON m.Pais = c.Pais AND m.Estado = c.Estado AND m.Municipio = c.Municipio
     WHERE c.Cliente = pCliente;
END //
DELIMITER ;
