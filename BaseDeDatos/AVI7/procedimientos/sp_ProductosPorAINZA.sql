-- Los productos contados en un anaquel de un inventario físico, con la diferencia de lo contado (la
-- verificación o, sin ella, la captura) contra el sistema y su valor a costo y a precio de venta
-- (042 clsMantInventarios.ConsultaProductosPorAINZA; 085 ucAplicarInventario).
DROP PROCEDURE IF EXISTS sp_ProductosPorAINZA;
DELIMITER //
CREATE PROCEDURE sp_ProductosPorAINZA(IN pAlmacen INT, IN pIdInventarioE INT, IN pNave INT, IN pZona INT, IN pAnaquel INT)
BEGIN
    SELECT d.IdInventarioE, d.IdInventarioD, d.Almacen, d.Nave, d.Zona, d.Anaquel, d.Producto,
           IFNULL(p.Descripcion, '') AS Descripcion, d.ExistenciaSistema, d.ExistenciaCaptura, d.ExistenciaVerificacion,
           IFNULL(d.ExistenciaVerificacion, d.ExistenciaCaptura) - d.ExistenciaSistema AS Diferencia,
           d.PrecioCompra, IFNULL(d.ExistenciaVerificacion, d.ExistenciaCaptura) * d.PrecioCompra AS TotalCompra,
           d.PrecioVenta, IFNULL(d.ExistenciaVerificacion, d.ExistenciaCaptura) * d.PrecioVenta AS TotalVenta,
           d.UsuarioDeCaptura, d.FechaDeCaptura, d.UsuarioDeVerificacion, d.FechaDeVerificacion,
           NULL AS UsuarioQueModifica, NULL AS FechaDeModificacion, NULL AS IdCompraEO, NULL AS IdCompraDO,
           d.Aplicado + 0 AS Aplicado
      FROM AVI016INVD d LEFT JOIN AVI015PRO p ON p.Producto = d.Producto
     WHERE d.Almacen = pAlmacen AND d.IdInventarioE = pIdInventarioE AND d.Nave = pNave AND d.Zona = pZona
       AND d.Anaquel = pAnaquel
     ORDER BY d.IdInventarioD;
END //
DELIMITER ;
