-- Pone el descuento de la oferta y su vigencia en las listas de precios del producto (042
-- clsALVIVIO.clsMantOfertas.RegrabarOfertaEnLDP; 053 ucOfertaPorcentual); responde Resultado con su IdOferta.
DROP PROCEDURE IF EXISTS sp_RegrabarOfertaEnLDP;
DELIMITER //
CREATE PROCEDURE sp_RegrabarOfertaEnLDP(IN pAlmacen INT, IN pProducto VARCHAR(30), IN pDescuento DECIMAL(18,6),
                                        IN pVigenciaDesde DATETIME, IN pVigenciaHasta DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdOferta;
    UPDATE AVI015PLP SET Descuento = pDescuento, VigenciaDesde = pVigenciaDesde, VigenciaHasta = pVigenciaHasta
     WHERE Producto = pProducto;
    SELECT 'OK' AS Resultado, IFNULL(MAX(o.IdOfertaE), 0) AS IdOferta
      FROM OfertasE o JOIN OfertasD d ON d.IdOfertaE = o.IdOfertaE
     WHERE o.Almacen = pAlmacen AND d.Producto = pProducto;
END //
DELIMITER ;
