-- Reglas del descuento por cliente del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte4).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte4;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte4(IN pAlmacen INT, IN pDescuentoAplicaSobreOtrasPromociones BOOLEAN, IN pDescuentoAplicaTeniendoAdeudo BOOLEAN, IN pDescuentoModificableEnLaVenta BOOLEAN)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET DescuentoAplicaSobreOtrasPromociones = pDescuentoAplicaSobreOtrasPromociones,
           DescuentoAplicaTeniendoAdeudo = pDescuentoAplicaTeniendoAdeudo, DescuentoModificableEnLaVenta = pDescuentoModificableEnLaVenta
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
