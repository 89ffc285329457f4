-- La configuración de las notas de crédito de un almacén (042 clsMantNDCCliente.ConsultaConfiguracionNDC).
DROP PROCEDURE IF EXISTS sp_ConfiguracionNDCXAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ConfiguracionNDCXAlmacen(IN pAlmacen INT)
BEGIN
    SELECT * FROM ConfiguracionNDC WHERE Almacen = pAlmacen;
END //
DELIMITER ;
