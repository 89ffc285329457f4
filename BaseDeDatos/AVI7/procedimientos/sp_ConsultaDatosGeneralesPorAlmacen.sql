-- Datos generales de la tienda para los impresos de un almacén (042 clsDSFactura40.DSConsultarInformacion).
DROP PROCEDURE IF EXISTS sp_ConsultaDatosGeneralesPorAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ConsultaDatosGeneralesPorAlmacen(IN pAlmacen INT)
BEGIN
    SELECT * FROM Generales;
END //
DELIMITER ;
