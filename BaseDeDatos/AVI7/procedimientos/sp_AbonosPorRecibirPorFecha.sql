-- Los abonos por recibir en una fecha: las parcialidades de los calendarios de pago que vencen ese día, con
-- su venta y su cliente (042 clsDSDetalleMovimientos.DSDetalleMovimientos, tabla AbonosPR de 084).
DROP PROCEDURE IF EXISTS sp_AbonosPorRecibirPorFecha;
DELIMITER //
CREATE PROCEDURE sp_AbonosPorRecibirPorFecha(IN pFecha DATE)
BEGIN
    SELECT k.IdVentaE, v.Cliente, c.Nombre, k.NumeroDePago, k.FechaDePago, k.Importe
      FROM CalendarioDePagos k
      JOIN VentasE v ON v.IdVentaE = k.IdVentaE
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     WHERE k.FechaDePago = pFecha
     ORDER BY k.IdVentaE, k.NumeroDePago;
END //
DELIMITER ;
