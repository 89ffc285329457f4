-- Quita el descuento de oferta de los productos ofertados en la sucursal; las ofertas quedan como historia
-- (042 clsALVIVIO.clsMantOfertas.ReestablecerProductosOfertados; 053 ucOfertas).
DROP PROCEDURE IF EXISTS sp_ReestablecerProductosOfertados;
DELIMITER //
CREATE PROCEDURE sp_ReestablecerProductosOfertados(IN pAlmacen INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI015PLP p SET Descuento = 0, VigenciaDesde = NULL, VigenciaHasta = NULL
     WHERE p.Producto IN (SELECT d.Producto FROM OfertasD d JOIN OfertasE o ON o.IdOfertaE = d.IdOfertaE
                           WHERE o.Almacen = pAlmacen);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
