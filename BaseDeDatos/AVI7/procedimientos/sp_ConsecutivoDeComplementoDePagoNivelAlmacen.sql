-- El folio y la serie del siguiente complemento de pagos del almacén (042 clsMantAlmacenes.
-- ConsecutivoComplementoDePagoNivelAlmacen; 059 ArmarYRegistrarLaFactura40PPD): el consecutivo de
-- complementos de pago más uno y su letra.
DROP PROCEDURE IF EXISTS sp_ConsecutivoDeComplementoDePagoNivelAlmacen;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoDeComplementoDePagoNivelAlmacen(IN pAlmacen INT, IN pCaja INT)
BEGIN
    SELECT IF(COUNT(*) = 0, 'NOK', 'OK') AS Resultado, MAX(ConsecutivoDeCDP) + 1 AS Llave,
           MAX(IFNULL(LetraDeCDP, '')) AS Serie
      FROM AVI002ALM WHERE Almacen = pAlmacen;
END //
DELIMITER ;
