-- Cuántas compras del proveedor tienen ya el documento (una factura por su serie y número, los demás
-- tipos por su remisión); Resultado > 0 es un documento repetido (042 clsMantCompras.ValidarDocumento;
-- 057 ucCompraIndividual al dejar la remisión o el número de factura).
DROP PROCEDURE IF EXISTS sp_ValidarDocumentoDeCompra;
DELIMITER //
CREATE PROCEDURE sp_ValidarDocumentoDeCompra(IN pTipoDocumento VARCHAR(2), IN pProveedor INT, IN pRemision VARCHAR(40),
    IN pSFactura VARCHAR(25), IN pNFactura VARCHAR(40))
BEGIN
    SELECT COUNT(*) AS Resultado
      FROM AVI014COM
     WHERE Proveedor = pProveedor AND TipoDeDocumento = pTipoDocumento
       AND IF(pTipoDocumento = 'F', IFNULL(SFactura, '') = IFNULL(pSFactura, '') AND NFactura = pNFactura,
              Remision = pRemision);
END //
DELIMITER ;
