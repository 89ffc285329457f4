-- Los generales de una venta al registrarla en la caja: cliente, vendedor y su comisión,
-- observaciones (042 clsMantOpCaja.RegrabarGeneralesVenta; 056 ucCaja.RegistrarVenta).
DROP PROCEDURE IF EXISTS sp_RegrabarGeneralesVenta;
DELIMITER //
CREATE PROCEDURE sp_RegrabarGeneralesVenta(IN pIdVenta INT, IN pCliente INT, IN pVendedor INT,
                                           IN pPorcentajeDeComision DECIMAL(18,6), IN pObservaciones VARCHAR(500))
BEGIN
    UPDATE VentasE
       SET Cliente = pCliente, Vendedor = pVendedor, PorcentajeDeComision = pPorcentajeDeComision,
           Observaciones = pObservaciones, `Fecha de actualizacion` = NOW()
     WHERE IdVentaE = pIdVenta;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
