-- Consecutivos y series del almacén (042 clsMantAlmacenes.RegrabarAlmacenParte2).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacenParte2;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacenParte2(IN pAlmacen INT, IN pConsecutivoDeCotizaciones BIGINT, IN pConsecutivoDeVentas BIGINT, IN pConsecutivoDePedidos BIGINT,
    IN pConsecutivoDeDevolucionesAProveedor BIGINT, IN pConsecutivoDeTraspasos BIGINT, IN pConsecutivoDeFacturas BIGINT, IN pLetraDeFacturas VARCHAR(10),
    IN pConsecutivoDeNDC BIGINT, IN pLetraDeNDC VARCHAR(10), IN pConsecutivoDeCDP BIGINT, IN pLetraDeCDP VARCHAR(10),
    IN pConsecutivoDeTraslados BIGINT, IN pLetraDeTraslados VARCHAR(10), IN pConsecutivoDeRetenciones BIGINT, IN pLetraDeRetenciones VARCHAR(10))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    UPDATE AVI002ALM SET ConsecutivoDeCotizaciones = pConsecutivoDeCotizaciones, ConsecutivoDeVentas = pConsecutivoDeVentas,
           ConsecutivoDePedidos = pConsecutivoDePedidos, ConsecutivoDeDevolucionesAProveedor = pConsecutivoDeDevolucionesAProveedor,
           ConsecutivoDeTraspasos = pConsecutivoDeTraspasos, ConsecutivoDeFacturas = pConsecutivoDeFacturas, LetraDeFacturas = pLetraDeFacturas,
           ConsecutivoDeNDC = pConsecutivoDeNDC, LetraDeNDC = pLetraDeNDC, ConsecutivoDeCDP = pConsecutivoDeCDP, LetraDeCDP = pLetraDeCDP,
           ConsecutivoDeTraslados = pConsecutivoDeTraslados, LetraDeTraslados = pLetraDeTraslados,
           ConsecutivoDeRetenciones = pConsecutivoDeRetenciones, LetraDeRetenciones = pLetraDeRetenciones
     WHERE Almacen = pAlmacen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
