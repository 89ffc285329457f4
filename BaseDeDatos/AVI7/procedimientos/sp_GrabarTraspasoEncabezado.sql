-- Abre un traspaso entre sucursales (042 clsALVIVIO.clsMantCompras.GrabarTraspasoE; 093 ucTransferencia):
-- el envío (TR) en la sucursal de origen, que tiene por proveedor la de destino, y la entrada por ingresar
-- (TA, situación C) en la de destino, que tiene por proveedor la de origen y nombra al envío. Responde los
-- dos, IdCompraEA (envío) e IdCompraER (entrada).
DROP PROCEDURE IF EXISTS sp_GrabarTraspasoEncabezado;
DELIMITER //
CREATE PROCEDURE sp_GrabarTraspasoEncabezado(IN pAlmacenOrigen INT, IN pAlmacenNombre VARCHAR(250),
    IN pAlmacenDestino INT, IN pFechaPedido DATETIME, IN pTotalPedido DECIMAL(18,6), IN pTotalSurtido DECIMAL(18,6),
    IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30), IN pIdCompraEO INT)
BEGIN
    DECLARE vEnvio INT;
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, TotalPedido, TotalSurtido,
                           Situacion, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`)
    VALUES (pAlmacenOrigen, pAlmacenDestino, 'TR', NOW(), pFechaPedido, pTotalPedido, pTotalSurtido,
            'I', IFNULL(pMoneda, 'MXN'), IFNULL(pTipoCambio, 1), pUsuario, NOW());
    SET vEnvio = LAST_INSERT_ID();
    INSERT INTO AVI014COM (Almacen, Proveedor, TipoDeDocumento, Fecha, FechaPedido, TotalPedido, TotalSurtido,
                           Situacion, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`, IdCompraEO)
    VALUES (pAlmacenDestino, pAlmacenOrigen, 'TA', NOW(), pFechaPedido, pTotalPedido, pTotalSurtido,
            'C', IFNULL(pMoneda, 'MXN'), IFNULL(pTipoCambio, 1), pUsuario, NOW(), vEnvio);
    SELECT vEnvio AS IdCompraEA, LAST_INSERT_ID() AS IdCompraER;
END //
DELIMITER ;
