-- La baja del producto subdividido (042 clsMantCompras.GrabarSubdivisionDR, 104): la partida
-- original, con su cantidad en negativo, en el movimiento de baja pIdCompraER; IdCompraDO la nombra.
DROP PROCEDURE IF EXISTS sp_GrabarSubdivisionDetalleR;
DELIMITER //
CREATE PROCEDURE sp_GrabarSubdivisionDetalleR(IN pIdCompraER INT, IN pIdCompraEO INT, IN pIdCompraDO INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI014COMD (IdCompraE, NoIdentificacion, Producto, Descripcion, ClaveProdServ, Presentacion,
                            Contenido, ClaveUnidad, Marca, Departamento, Familia, Almacen, Nave, Zona, Anaquel,
                            Moneda, TipoCambio, Cantidad, Costo, Importe, Usuario, `Fecha de actualizacion`, IdCompraDO)
    SELECT pIdCompraER, NoIdentificacion, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido,
           ClaveUnidad, Marca, Departamento, Familia, Almacen, Nave, Zona, Anaquel, Moneda, TipoCambio,
           -Cantidad, Costo, -Importe, Usuario, NOW(), IdCompraD
      FROM AVI014COMD WHERE IdCompraE = pIdCompraEO AND IdCompraD = pIdCompraDO;
    SELECT IF(ROW_COUNT() = 1, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
