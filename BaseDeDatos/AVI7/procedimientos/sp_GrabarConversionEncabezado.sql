-- Los dos documentos de una conversión de unidad de medida (042 clsMantCompras.GrabarConversionE, 029
-- ucConvertirProducto): el CR, donde sale lo que se convierte (importe pTotalPedido), y el CA, donde entran
-- las piezas que resultan (importe pTotalSurtido), que apunta a su CR, ambos del proveedor elegido (0 si
-- ninguno); responde Resultado y sus IdCompraE.
DROP PROCEDURE IF EXISTS sp_GrabarConversionEncabezado;
DELIMITER //
CREATE PROCEDURE sp_GrabarConversionEncabezado(IN pAlmacenOrigen INT, IN pAlmacenNombre VARCHAR(60),
    IN pFechaPedido DATETIME, IN pTotalPedido DECIMAL(18,6), IN pTotalSurtido DECIMAL(18,6),
    IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30), IN pProveedor INT)
BEGIN
    DECLARE vSalida INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdCompraE, 0 AS IdCompraEA;
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, FechaSurtido, TotalPedido,
                           TotalSurtido, Moneda, TipoCambio, Situacion, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacenOrigen, pProveedor, 'CR', NOW(), pFechaPedido, NOW(), pTotalPedido, pTotalPedido,
            IFNULL(pMoneda, 'MXN'), pTipoCambio, 'I', pUsuario, NOW());
    SET vSalida = LAST_INSERT_ID();
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, FechaSurtido, TotalPedido,
                           TotalSurtido, Moneda, TipoCambio, Situacion, IdCompraEO, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacenOrigen, pProveedor, 'CA', NOW(), pFechaPedido, NOW(), pTotalPedido, pTotalSurtido,
            IFNULL(pMoneda, 'MXN'), pTipoCambio, 'I', vSalida, pUsuario, NOW());
    SELECT 'OK' AS Resultado, vSalida AS IdCompraE, LAST_INSERT_ID() AS IdCompraEA;
END //
DELIMITER ;
