-- Los números de serie de un producto aún no vendidos, de cualquiera de sus compras (042 clsMantenimientos.
-- ObtenerNumerosDeSeriePorProductoActivos; 056 ucNumDeSerie, que la caja abre al capturar un producto con series).
DROP PROCEDURE IF EXISTS sp_ObtenerNumerosDeSeriePorProductoActivos;
DELIMITER //
CREATE PROCEDURE sp_ObtenerNumerosDeSeriePorProductoActivos(IN pProducto VARCHAR(30))
BEGIN
    SELECT DISTINCT s.NumeroDeSerie AS Serie
      FROM AVI014COMDSeries s
      JOIN AVI014COMD d ON d.IdCompraE = s.IdCompraE AND d.IdCompraD = s.IdCompraD
     WHERE d.Producto = pProducto AND NOT s.Vendido
     ORDER BY s.NumeroDeSerie;
END //
DELIMITER ;
