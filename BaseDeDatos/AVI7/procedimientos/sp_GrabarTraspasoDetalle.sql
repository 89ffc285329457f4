-- Un renglón de traspaso (042 clsALVIVIO.clsMantCompras.GrabarTraspasoD): las piezas tomadas del renglón de
-- compra pIdCompraDO salen del envío pIdCompraEA (en negativo) y entran en pIdCompraER, con los datos de ese
-- renglón y su costo; ambos lo nombran en IdCompraDO.
DROP PROCEDURE IF EXISTS sp_GrabarTraspasoDetalle;
DELIMITER //
CREATE PROCEDURE sp_GrabarTraspasoDetalle(IN pIdCompraEA INT, IN pIdCompraER INT, IN pIdCompraEO INT,
    IN pIdCompraDO INT, IN pCantidad DECIMAL(18,6))
BEGIN
    INSERT INTO AVI014COMD (IdCompraE, Producto, Descripcion, ClaveProdServ, Presentacion, Contenido, ClaveUnidad,
                            Marca, Departamento, Familia, Moneda, TipoCambio, Cantidad, Costo, Importe, IdCompraDO)
    SELECT t.Id, d.Producto, d.Descripcion, d.ClaveProdServ, d.Presentacion, d.Contenido, d.ClaveUnidad,
           d.Marca, d.Departamento, d.Familia, d.Moneda, d.TipoCambio, t.Signo * pCantidad, d.Costo,
           t.Signo * pCantidad * d.Costo, d.IdCompraD
      FROM AVI014COMD d
      JOIN (SELECT pIdCompraEA AS Id, -1 AS Signo UNION ALL SELECT pIdCompraER, 1) t
     WHERE d.IdCompraD = pIdCompraDO AND d.IdCompraE = pIdCompraEO;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
