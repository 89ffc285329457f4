-- Encabezado de la addenda Renmeno de una factura (042 clsAddendaRenmeno.DSRegistrarAddenda): la addenda
-- registrada antes para la misma factura se reemplaza entera, pues sus artículos e impuestos llegan después.
DROP PROCEDURE IF EXISTS sp_RENMENORegistrarAddenda;
DELIMITER //
CREATE PROCEDURE sp_RENMENORegistrarAddenda(IN pFactura INT, IN pSerie VARCHAR(25), IN pVersion VARCHAR(10), IN pTipoDocumento VARCHAR(30),
    IN pFecha VARCHAR(30), IN pOrdenCompra VARCHAR(50), IN pReferencia1 VARCHAR(50), IN pReferencia2 VARCHAR(50), IN pTipoMoneda VARCHAR(5),
    IN pTipoCambio DECIMAL(18, 4), IN pImporteConLetra VARCHAR(250), IN pCodigo VARCHAR(30), IN pPlantaEntrega VARCHAR(10), IN pCalle VARCHAR(100),
    IN pNoExterior VARCHAR(20), IN pNoInterior VARCHAR(20), IN pCodigoPostal VARCHAR(10), IN pSubTotal DECIMAL(18, 2), IN pTotal DECIMAL(18, 2))
BEGIN
    DELETE FROM RENMENOAddendasDetalle WHERE Serie = pSerie AND Factura = pFactura;
    DELETE FROM RENMENOAddendasDescuentos WHERE Serie = pSerie AND Factura = pFactura;
    DELETE FROM RENMENOAddendasImpuestos WHERE Serie = pSerie AND Factura = pFactura;
    REPLACE INTO RENMENOAddendas (Factura, Serie, Version, TipoDocumento, Fecha, OrdenCompra, Referencia1, Referencia2, TipoMoneda, TipoCambio,
                                  ImporteConLetra, Codigo, PlantaEntrega, Calle, NoExterior, NoInterior, CodigoPostal, SubTotal, Total)
    VALUES (pFactura, pSerie, pVersion, pTipoDocumento, pFecha, pOrdenCompra, pReferencia1, pReferencia2, pTipoMoneda, pTipoCambio,
            pImporteConLetra, pCodigo, pPlantaEntrega, pCalle, pNoExterior, pNoInterior, pCodigoPostal, pSubTotal, pTotal);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
