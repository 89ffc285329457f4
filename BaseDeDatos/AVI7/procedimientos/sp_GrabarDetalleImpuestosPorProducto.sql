-- Graba un impuesto de un renglón de venta (042 clsMantOpCaja.GrabarVentaDetalleDeImpuestosPorProducto, desde
-- 056 frmGrabaEnSP): la clave del impuesto del SAT, su tasa (en por ciento, como la calcula 071) como tasa o
-- cuota, y su importe en la moneda de la venta; responde Resultado.
DROP PROCEDURE IF EXISTS sp_GrabarDetalleImpuestosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_GrabarDetalleImpuestosPorProducto(IN pIdVentaE INT, IN pIdVentaD INT, IN pTipoDeImpuesto VARCHAR(10),
                                                      IN pImpuesto VARCHAR(10), IN pTasa DECIMAL(18,6), IN pClaveImpuesto VARCHAR(60),
                                                      IN pPorcentaje INT, IN pBase DECIMAL(18,4), IN pBaseMN DECIMAL(18,4),
                                                      IN pImporte DECIMAL(18,4), IN pImporteMN DECIMAL(18,4))
BEGIN
    INSERT INTO VentasDImpuestos (IdVentaE, IdVentaD, Impuesto, TipoFactor, TasaOCuota, Importe)
    VALUES (pIdVentaE, pIdVentaD, pClaveImpuesto, 'Tasa', pTasa / 100, pImporte);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
