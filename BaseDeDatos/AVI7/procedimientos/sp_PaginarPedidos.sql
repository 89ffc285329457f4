-- Una página de los pedidos a proveedor de un almacén, los más recientes primero, por proveedor (0:
-- todos), estatus ('' todos, S solicitados, R recibidos, C cancelados) y periodo (nulo: sin
-- periodo), con su cantidad e importe; pPageCount devuelve las páginas (042 clsMantPedidos.
-- PaginarPedidos, 089 ucPedidos).
DROP PROCEDURE IF EXISTS sp_PaginarPedidos;
DELIMITER //
CREATE PROCEDURE sp_PaginarPedidos(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pAlmacen INT, IN pProveedor INT, IN pEstado VARCHAR(1), IN pFechaDesde DATETIME, IN pFechaHasta DATETIME)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpPedidos;
    CREATE TEMPORARY TABLE tmpPedidos AS
    SELECT E.IdPedidoE, E.Proveedor, P.Nombre AS ProveedorNombre, E.Almacen AS AlmacenCompra,
           A.Nombre AS AlmacenNombreCompra, DATE(E.FechaPedido) AS FechaPedido,
           TIME_FORMAT(E.FechaPedido, '%H:%i:%s') AS HoraPedido, E.Moneda, E.TipoCambio, E.Cliente,
           C.Nombre AS ClienteNombre, IFNULL(SUM(D.Cantidad), 0) AS Cantidad,
           IFNULL(SUM(D.Cantidad * D.PrecioUnitario), 0) AS ImportePedido,
           IFNULL(SUM(D.Cantidad * D.PrecioUnitarioMN), 0) AS ImportePedidoMN, E.Estatus,
           E.Estatus = 'C' AS `Operacion cancelada`, IFNULL(MAX(D.ProductoSobrePedido), 0) AS ProductoSobrePedido,
           MAX(D.IdVentaE) AS IdVentaE
      FROM PedidosE E
      LEFT JOIN PedidosD D ON D.IdPedidoE = E.IdPedidoE
      LEFT JOIN AVI010PRV P ON P.Proveedor = E.Proveedor
      LEFT JOIN AVI002ALM A ON A.Almacen = E.Almacen
      LEFT JOIN AVI023CLI C ON C.Cliente = E.Cliente
     WHERE E.Almacen = pAlmacen
       AND (IFNULL(pProveedor, 0) = 0 OR E.Proveedor = pProveedor)
       AND (IFNULL(pEstado, '') = '' OR E.Estatus = pEstado)
       AND (pFechaDesde IS NULL OR E.FechaPedido >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR E.FechaPedido < DATE(pFechaHasta) + INTERVAL 1 DAY)
     GROUP BY E.IdPedidoE;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM tmpPedidos;
    SELECT * FROM tmpPedidos ORDER BY FechaPedido DESC, IdPedidoE DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpPedidos;
END //
DELIMITER ;
