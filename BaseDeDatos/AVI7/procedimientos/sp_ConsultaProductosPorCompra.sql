-- Las partidas de una compra, en el orden en que se capturaron (042
-- clsMantCompras.ConsultaProductosPorCompra; 057 las cuenta para paginarlas).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosPorCompra;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosPorCompra(IN pIdCompra INT)
BEGIN
    SELECT d.* FROM AVI014COMD d WHERE d.IdCompraE = pIdCompra ORDER BY d.IdCompraD;
END //
DELIMITER ;
