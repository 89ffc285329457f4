-- Existencias por almacén (042 clsAVI7N.clsMantExistencias.ConsultaExistenciasXA; 055 ucExistenciasPorAlmacen):
-- por sucursal (0, todas) y producto, lo surtido por compras, lo recibido y enviado por traspaso (TA y TR, 093)
-- y por conversión (CA y CR, 029), lo vendido en ventas no canceladas, lo dado por merma y lo que un inventario
-- físico agregó o restó (AVI016INVM, 085), y la existencia que resulta; por departamento,
-- familia y marca del producto (0, todos), un producto por código o parte de su nombre (vacío, todos) y solo los que tienen existencia (1).
DROP PROCEDURE IF EXISTS sp_ConsultaExistenciasXA;
DELIMITER //
CREATE PROCEDURE sp_ConsultaExistenciasXA(IN pAlmacen INT, IN pDepartamento INT, IN pFamilia INT, IN pMarca INT,
    IN pProducto VARCHAR(30), IN pConExistencia INT)
BEGIN
    SELECT m.Almacen AS AlmacenCompra, IFNULL(a.Nombre, '') AS AlmacenNombre, m.Producto, p.Descripcion,
           SUM(m.Surtidas) AS PiezasSurtidas, 0 AS PiezasDProveedor, SUM(m.Recibidas) AS PiezasATraspasadas,
           SUM(m.Enviadas) AS PiezasRTraspasadas, SUM(m.AConvertidas) AS PiezasAConvertidas, SUM(m.RConvertidas) AS PiezasRConvertidas,
           SUM(m.Vendidas) AS PiezasVendidas, 0 AS PiezasDCliente, SUM(m.Merma) AS PiezasMerma,
           SUM(m.AInventario) AS PiezasAInventario, SUM(m.RInventario) AS PiezasRInventario,
           SUM(m.Surtidas + m.Recibidas - m.Enviadas + m.AConvertidas - m.RConvertidas - m.Vendidas - m.Merma
               + m.AInventario - m.RInventario) AS PiezasExistencia, 0 AS PiezasApartado
      FROM (SELECT c.Almacen, d.Producto, IF(c.TipoDeDocumento IN ('TR', 'TA', 'CR', 'CA'), 0, d.Cantidad) AS Surtidas,
                   IF(c.TipoDeDocumento = 'TA', d.Cantidad, 0) AS Recibidas, IF(c.TipoDeDocumento = 'TR', -d.Cantidad, 0) AS Enviadas,
                   IF(c.TipoDeDocumento = 'CA', d.Cantidad, 0) AS AConvertidas, IF(c.TipoDeDocumento = 'CR', -d.Cantidad, 0) AS RConvertidas,
                   0 AS Vendidas, 0 AS Merma, 0 AS AInventario, 0 AS RInventario
              FROM AVI014COMD d JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE
            UNION ALL
            SELECT v.Almacen, d.Producto, 0, 0, 0, 0, 0, d.Cantidad, 0, 0, 0
              FROM VentasD d JOIN VentasE v ON v.IdVentaE = d.IdVentaE
             WHERE NOT v.OperacionCancelada
            UNION ALL
            SELECT e.Almacen, d.Producto, 0, 0, 0, 0, 0, 0, d.PiezasMerma, 0, 0
              FROM AVI018MMAD d JOIN AVI018MMA e ON e.IdMermaE = d.IdMermaE
            UNION ALL
            SELECT c.Almacen, d.Producto, 0, 0, 0, 0, 0, 0, 0, i.CantidadAgregada, i.CantidadRestada
              FROM AVI016INVM i JOIN AVI014COMD d ON d.IdCompraD = i.IdCompraD JOIN AVI014COM c ON c.IdCompraE = d.IdCompraE) m
      JOIN AVI015PRO p ON p.Producto = m.Producto
      LEFT JOIN AVI002ALM a ON a.Almacen = m.Almacen
     WHERE (IFNULL(pAlmacen, 0) = 0 OR m.Almacen = pAlmacen)
       AND (IFNULL(pDepartamento, 0) = 0 OR p.Departamento = pDepartamento)
       AND (IFNULL(pFamilia, 0) = 0 OR p.Familia = pFamilia)
       AND (IFNULL(pMarca, 0) = 0 OR p.Marca = pMarca)
       AND (IFNULL(pProducto, '') = '' OR m.Producto = pProducto OR p.Descripcion LIKE CONCAT('%', pProducto, '%'))
     GROUP BY m.Almacen, a.Nombre, m.Producto, p.Descripcion
    HAVING IFNULL(pConExistencia, 0) = 0 OR PiezasExistencia > 0
     ORDER BY m.Almacen, m.Producto;
END //
DELIMITER ;
