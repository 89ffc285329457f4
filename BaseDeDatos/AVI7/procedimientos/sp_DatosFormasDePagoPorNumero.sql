-- Formas de pago por número (042 clsMantFormasDePago.ConsultaFormasDePagoPorNumero).
DROP PROCEDURE IF EXISTS sp_DatosFormasDePagoPorNumero;
DELIMITER //
CREATE PROCEDURE sp_DatosFormasDePagoPorNumero()
BEGIN
    SELECT FormaDePago, Descripcion
      FROM FormasDePago
     ORDER BY FormaDePago;
END //
DELIMITER ;
