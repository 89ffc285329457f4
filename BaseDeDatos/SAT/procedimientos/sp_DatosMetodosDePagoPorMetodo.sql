-- Métodos de pago por clave (042 clsMantMetodosDePago.ConsultaMetodosDePagoPorNumero, en la base SAT).
DROP PROCEDURE IF EXISTS sp_DatosMetodosDePagoPorMetodo;
DELIMITER //
CREATE PROCEDURE sp_DatosMetodosDePagoPorMetodo()
BEGIN
    SELECT MetodoDePago, Descripcion
      FROM SATMetodoDePago
     ORDER BY MetodoDePago;
END //
DELIMITER ;
