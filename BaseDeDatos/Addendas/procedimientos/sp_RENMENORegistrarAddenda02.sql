-- Un artículo de la addenda Renmeno de una factura (042 clsAddendaRenmeno.DSRegistrarAddenda02).
DROP PROCEDURE IF EXISTS sp_RENMENORegistrarAddenda02;
DELIMITER //
CREATE PROCEDURE sp_RENMENORegistrarAddenda02(IN pFactura INT, IN pSerie VARCHAR(25), IN pNoLineaArticulo INT, IN pCodigoArticulo VARCHAR(50),
    IN pDescripcion VARCHAR(250), IN pUnidad VARCHAR(30), IN pCantidad DECIMAL(18, 4), IN pPrecioSinIVA DECIMAL(18, 2), IN pPrecioConIVA DECIMAL(18, 2),
    IN pImporteSinIVA DECIMAL(18, 2), IN pImporteConIVA DECIMAL(18, 2))
BEGIN
    REPLACE INTO RENMENOAddendasDetalle VALUES (pFactura, pSerie, pNoLineaArticulo, pCodigoArticulo, pDescripcion, pUnidad, pCantidad,
                                                pPrecioSinIVA, pPrecioConIVA, pImporteSinIVA, pImporteConIVA);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
