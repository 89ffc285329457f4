-- El domicilio de entrega de una venta (042 clsMantNotas.DSNotaPorVenta, tabla DDE de la nota de 007).
DROP PROCEDURE IF EXISTS spObtenerDomicilioDeEntrega;
DELIMITER //
CREATE PROCEDURE spObtenerDomicilioDeEntrega(IN pIdVentaE INT)
BEGIN
    SELECT IdVentaE, Domicilio, EntreCalles, Colonia, Municipio, Estado, Referencia, Recibe, Telefono, Celular, Observaciones
      FROM DomiciliosDeEntrega
     WHERE IdVentaE = pIdVentaE;
END //
DELIMITER ;
