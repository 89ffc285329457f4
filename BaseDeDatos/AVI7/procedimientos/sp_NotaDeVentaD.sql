-- Renglones de la nota de una venta (042 clsMantNotas.DSNotaPorVenta, tabla NDVD de 007).
DROP PROCEDURE IF EXISTS sp_NotaDeVentaD;
DELIMITER //
CREATE PROCEDURE sp_NotaDeVentaD(IN pIdVentaE INT)
BEGIN
    SELECT Producto, Descripcion, Cantidad, Precio, Importe
      FROM VentasD
     WHERE IdVentaE = pIdVentaE
     ORDER BY IdVentaD;
END //
DELIMITER ;
