-- Los productos de una oferta (042 clsALVIVIO.clsMantOfertas.ConsultaDatosOfertaProductos; 053).
DROP PROCEDURE IF EXISTS sp_DatosOfertaProductos;
DELIMITER //
CREATE PROCEDURE sp_DatosOfertaProductos(IN pIdOfertaE INT)
BEGIN
    SELECT p.Producto, p.Descripcion, IFNULL(p.CodigoAlterno, '') AS `Codigo alterno`, p.KitArmado AS `Kit Armado`
      FROM OfertasD d JOIN AVI015PRO p ON p.Producto = d.Producto
     WHERE d.IdOfertaE = pIdOfertaE ORDER BY p.Producto;
END //
DELIMITER ;
