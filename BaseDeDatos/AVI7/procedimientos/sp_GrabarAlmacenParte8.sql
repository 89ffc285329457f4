-- Vigencia de cotizaciones, método de inventario, impresoras y decimales del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte8).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte8;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte8(IN pAlmacen INT, IN pVigenciaDeCotizacionesEnDias INT, IN pMetodoDeInventario INT, IN pImpresoraDeReportes VARCHAR(250),
    IN pImpresoraDeTextoPlano VARCHAR(250), IN pDecimalesEnPU INT, IN pDecimalesEnCapturaDeFacturas INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET VigenciaDeCotizacionesEnDias = pVigenciaDeCotizacionesEnDias, MetodoDeInventario = pMetodoDeInventario,
           ImpresoraDeReportes = pImpresoraDeReportes, ImpresoraDeTextoPlano = pImpresoraDeTextoPlano, DecimalesEnPU = pDecimalesEnPU,
           DecimalesEnCapturaDeFacturas = pDecimalesEnCapturaDeFacturas
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
