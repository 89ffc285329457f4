-- Los dos movimientos internos de una subdivisión (042 clsMantCompras.GrabarSubdivisionE, 104
-- ucSubDividirProducto): el de alta (SA), donde el editor de productos registra los productos que
-- resultan, y el de baja (SR) del producto subdividido; responde Resultado y sus IdCompraE.
DROP PROCEDURE IF EXISTS sp_GrabarSubdivisionEncabezado;
DELIMITER //
CREATE PROCEDURE sp_GrabarSubdivisionEncabezado(IN pAlmacenOrigen INT, IN pAlmacenNombre VARCHAR(60),
    IN pAlmacenDestino INT, IN pFechaPedido DATETIME, IN pTotalPedido DECIMAL(18,6), IN pTotalSurtido DECIMAL(18,6),
    IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30), IN pIdCompraEO INT)
BEGIN
    DECLARE vAlta INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdCompraEA, 0 AS IdCompraER;
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, FechaSurtido, TotalPedido,
                           TotalSurtido, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacenDestino, 0, 'SA', NOW(), pFechaPedido, NOW(), pTotalPedido, pTotalSurtido,
            IFNULL(pMoneda, 'MXN'), pTipoCambio, pUsuario, NOW());
    SET vAlta = LAST_INSERT_ID();
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, FechaSurtido, TotalPedido,
                           TotalSurtido, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacenOrigen, 0, 'SR', NOW(), pFechaPedido, NOW(), pTotalPedido, pTotalSurtido,
            IFNULL(pMoneda, 'MXN'), pTipoCambio, pUsuario, NOW());
    SELECT 'OK' AS Resultado, vAlta AS IdCompraEA, LAST_INSERT_ID() AS IdCompraER;
END //
DELIMITER ;
