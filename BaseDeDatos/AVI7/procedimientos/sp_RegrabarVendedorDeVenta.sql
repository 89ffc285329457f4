-- Graba el vendedor y su comisión de la venta en curso (042 clsMantOpCaja.RegrabarVendedorDeVenta, desde 056
-- frmGrabaEnSP con el vendedor tecleado en la caja); responde Resultado.
DROP PROCEDURE IF EXISTS sp_RegrabarVendedorDeVenta;
DELIMITER //
CREATE PROCEDURE sp_RegrabarVendedorDeVenta(IN pIdVentaE INT, IN pVendedor INT, IN pPorcentajeDeComision DECIMAL(18,6))
BEGIN
    UPDATE VentasE SET Vendedor = NULLIF(pVendedor, 0), PorcentajeDeComision = pPorcentajeDeComision, `Fecha de actualizacion` = NOW()
     WHERE IdVentaE = pIdVentaE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
