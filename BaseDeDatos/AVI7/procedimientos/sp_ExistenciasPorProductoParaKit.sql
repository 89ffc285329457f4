-- La existencia de cada producto de un kit, para calcular cuántos kits se pueden armar (042
-- clsMantKits.ConsultaExistenciaParaKits ← 031 ucArmaKits btnCalcularTK, que lee Producto y Existencia).
-- pProductos es la lista que arma la pantalla: cada código entre apóstrofos, separados por comas.
DROP PROCEDURE IF EXISTS sp_ExistenciasPorProductoParaKit;
DELIMITER //
CREATE PROCEDURE sp_ExistenciasPorProductoParaKit(IN pProductos TEXT)
BEGIN
    SELECT Producto, Descripcion, PiezasExistencia AS Existencia
      FROM vw_ExistenciasTotalesProducto
     WHERE LOCATE(CONCAT('''', REPLACE(Producto, '''', ''''''), ''''), pProductos) > 0;
END //
DELIMITER ;
