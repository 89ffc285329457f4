-- El folio y la serie que lleva la siguiente factura del almacén (042 clsAVI7N.clsMantAlmacenes.
-- ConsecutivoFacturaNivelAlmacen; 059 ObtenerFolioYSerie): el consecutivo de facturas más uno y la letra de
-- facturas (042 IncrementaConsecutivoFacturas lo avanza una vez timbrada).
DROP PROCEDURE IF EXISTS sp_ConsecutivoDeFacturaNivelAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoDeFacturaNivelAlmacen(IN pAlmacen INT)
BEGIN
    SELECT IF(COUNT(*) = 0, 'NOK', 'OK') AS Resultado, MAX(ConsecutivoDeFacturas) + 1 AS Llave,
           MAX(IFNULL(LetraDeFacturas, '')) AS Serie
      FROM AVI002ALM WHERE Almacen = pAlmacen;
END //
DELIMITER ;
