-- Los renglones de una compra con la existencia que les queda (vw_ExistenciasPorCompraD), para escoger de
-- ellos lo que se traspasa o se da por merma (042 clsALVIVIO.clsMantCompras.DSConsultaProductosParaTraspaso;
-- 058 ucMerma, ucMermaMBC, which reads the costs under their MN names).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosParaTraspaso;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosParaTraspaso(IN pIdCompraE INT)
BEGIN
    SELECT d.IdCompraE, d.IdCompraD, e.PiezasSurtidas - e.PiezasVendidas - e.PiezasMerma + e.PiezasAInventario - e.PiezasRInventario - e.PiezasDProveedor AS PiezasExistencia,
           d.Producto, d.Descripcion, '' AS Presentacion, 1 AS ContenidoDeLaPresentacion, 'H87' AS ClaveUnidad,
           'Pieza' AS ClaveUnidadNombre, d.Costo AS DCostoFinal, 0 AS DPorcentajeDescuento, 0 AS DImpRetUnitario,
           0 AS DImpTraUnitario, '' AS ClaveProdServ,
           d.Costo AS DCostoMN, 0 AS DPorcentajeDescuentoMN, 0 AS DImpRetUnitarioMN, 0 AS DImpTraUnitarioMN,
           d.Costo AS DTotalFinalMN, e.PiezasSurtidas, d.Costo AS DCostoFinalMN
      FROM AVI014COMD d JOIN vw_ExistenciasPorCompraD e ON e.IdCompraD = d.IdCompraD
     WHERE d.IdCompraE = pIdCompraE
     ORDER BY d.IdCompraD;
END //
DELIMITER ;
