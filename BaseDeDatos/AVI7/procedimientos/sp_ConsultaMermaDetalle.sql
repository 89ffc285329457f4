-- Los renglones de una merma con los datos de su renglón de compra (042 clsMantCompras.DSConsultaComprasPorMerma,
-- tabla MermaD; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_ConsultaMermaDetalle;
DELIMITER //
CREATE PROCEDURE sp_ConsultaMermaDetalle(IN pIdMermaE INT)
BEGIN
    SELECT m.IdMermaD, m.IdCompraE, m.IdCompraD, m.PiezasMerma, m.Producto, d.Descripcion, d.Presentacion,
           1 AS ContenidoDeLaPresentacion, IFNULL(d.ClaveUnidad, 'H87') AS ClaveUnidad, 'Pieza' AS ClaveUnidadNombre,
           d.Costo AS CostoMN, 0 AS ImporteDescuentoMN, 0 AS ImpRetUnitarioMN, 0 AS ImpTraUnitarioMN,
           m.PiezasMerma * d.Costo AS TotalFinalMN, IFNULL(d.ClaveProdServ, '') AS ClaveProdServ
      FROM AVI018MMAD m JOIN AVI014COMD d ON d.IdCompraD = m.IdCompraD
     WHERE m.IdMermaE = pIdMermaE
     ORDER BY m.IdMermaD;
END //
DELIMITER ;
