-- Lleva una venta pagada a las compras de las que sale (042 clsMantPagos.VentaACompra; 050
-- ucCapturaDePagos la llama al registrar el pago de contado): cada renglón queda en la partida de
-- compra más antigua de su producto, en el almacén de la venta, cuyas piezas le alcanzan (la
-- existencia de vw_ExistenciasPorCompraD, sin contar el renglón mismo); si ninguna le alcanza, se
-- queda en la que tenía. Así la existencia por compra (055, 058, 068) baja en la partida de la
-- sucursal que vendió.
DROP PROCEDURE IF EXISTS sp_VentaACompra;
DELIMITER //
CREATE PROCEDURE sp_VentaACompra(IN pIdVentaE INT)
BEGIN
    DECLARE vIdVentaD INT DEFAULT 0;
    DECLARE vIdCompraD INT;
    SET vIdVentaD = (SELECT MIN(IdVentaD) FROM VentasD WHERE IdVentaE = pIdVentaE);
    WHILE vIdVentaD IS NOT NULL DO
        SET vIdCompraD = (SELECT x.IdCompraD
          FROM vw_ExistenciasPorCompraD x
          JOIN VentasD d ON d.IdVentaD = vIdVentaD AND d.Producto = x.Producto
          JOIN VentasE e ON e.IdVentaE = d.IdVentaE AND e.Almacen = x.Almacen
         WHERE x.PiezasSurtidas - x.PiezasVendidas - x.PiezasMerma + x.PiezasAInventario - x.PiezasRInventario
               - x.PiezasDProveedor + IF(d.IdCompraD <=> x.IdCompraD, d.Cantidad, 0) >= d.Cantidad
         ORDER BY x.IdCompraD
         LIMIT 1);
        IF vIdCompraD IS NOT NULL THEN
            UPDATE VentasD SET IdCompraD = vIdCompraD,
                   IdCompraE = (SELECT IdCompraE FROM AVI014COMD WHERE IdCompraD = vIdCompraD)
             WHERE IdVentaD = vIdVentaD;
        END IF;
        SET vIdVentaD = (SELECT MIN(IdVentaD) FROM VentasD WHERE IdVentaE = pIdVentaE AND IdVentaD > vIdVentaD);
    END WHILE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
