-- Los productos a los que se puede aplicar una oferta, cada uno una vez (042 clsMantProductos.
-- ConsultaProductosUnicosParaOfertar; 053 ucOfertaPorcentual).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosUnicosParaOfertar;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosUnicosParaOfertar()
BEGIN
    SELECT Producto, Descripcion, IFNULL(CodigoAlterno, '') AS `Codigo alterno`, KitArmado AS `Kit Armado`
      FROM AVI015PRO ORDER BY Producto;
END //
DELIMITER ;
