-- Graba un impuesto de un renglón de cotización (042 clsMantCotizaciones.
-- GrabarCotizacionDetalleDeImpuestosPorProducto, desde 056 frmGrabaEnSP); responde Resultado.
DROP PROCEDURE IF EXISTS sp_GrabarCotizacionDetalleImpuestosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_GrabarCotizacionDetalleImpuestosPorProducto(IN pIdCotizacionE INT, IN pIdCotizacionD INT, IN pTipoDeImpuesto VARCHAR(10),
                                                                IN pImpuesto VARCHAR(10), IN pTasa DECIMAL(18,6), IN pClaveImpuesto VARCHAR(60),
                                                                IN pPorcentaje INT, IN pBase DECIMAL(18,4), IN pBaseMN DECIMAL(18,4),
                                                                IN pImporte DECIMAL(18,4), IN pImporteMN DECIMAL(18,4))
BEGIN
    INSERT INTO CotizacionesDImpuestos (IdCotizacionE, IdCotizacionD, TipoDeImpuesto, Impuesto, Tasa, ClaveImpuesto, Porcentaje, Base, BaseMN, Importe, ImporteMN)
    VALUES (pIdCotizacionE, pIdCotizacionD, pTipoDeImpuesto, pImpuesto, pTasa, pClaveImpuesto, pPorcentaje, pBase, pBaseMN, pImporte, pImporteMN);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
