-- Si una partida de compra tiene completos los datos de su producto (descripción, clave SAT y de
-- unidad, presentación, departamento y familia): OK, si no NOK (042 clsMantCompras.
-- ValidarInformacionProducto; 057 ucIngresarCompra).
DROP PROCEDURE IF EXISTS sp_ValidarInformacionProducto;
DELIMITER //
CREATE PROCEDURE sp_ValidarInformacionProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT IF(COUNT(*) > 0, 'OK', 'NOK') AS Resultado
      FROM AVI014COMD
     WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD AND TRIM(Descripcion) <> ''
       AND IFNULL(ClaveProdServ, '') <> '' AND IFNULL(ClaveUnidad, '') <> '' AND Presentacion IS NOT NULL
       AND Departamento IS NOT NULL AND Familia IS NOT NULL;
END //
DELIMITER ;
