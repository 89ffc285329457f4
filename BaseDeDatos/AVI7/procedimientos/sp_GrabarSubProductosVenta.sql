-- Graba un subproducto elegido para un renglón de venta (042 clsMantOpCaja.GrabarSubProductosVenta, desde 056
-- frmGrabaEnSP); responde Resultado.
DROP PROCEDURE IF EXISTS sp_GrabarSubProductosVenta;
DELIMITER //
CREATE PROCEDURE sp_GrabarSubProductosVenta(IN pIdVentaE INT, IN pIdVentaD INT, IN pProducto VARCHAR(30), IN pDescripcion VARCHAR(250),
                                            IN pCantidad DECIMAL(18,6), IN pCosto DECIMAL(18,6), IN pCostoMN DECIMAL(18,6))
BEGIN
    INSERT INTO VentasDSP (IdVentaE, IdVentaD, Producto, Descripcion, Cantidad, Costo, CostoMN)
    VALUES (pIdVentaE, pIdVentaD, pProducto, pDescripcion, pCantidad, pCosto, pCostoMN);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
