-- Los renglones vendidos sobre pedido en un almacén que aún no están en una orden de compra, con el
-- cliente de su venta; sin fechas, todos (042 clsAVI7N.clsMantOpCaja.DatosVentaDetallePSP; 016
-- ucOrdenDeCompra los agrupa por producto: cantidad e importes como DOUBLE).
DROP PROCEDURE IF EXISTS sp_DatosVentaDetallePSP;
DELIMITER //
CREATE PROCEDURE sp_DatosVentaDetallePSP(IN pAlmacen INT, IN pFechaDesde DATETIME, IN pFechaHasta DATETIME)
BEGIN
    SELECT D.IdVentaE, D.IdVentaD, NULL AS ClaveProdServ, D.Producto, D.Descripcion, CAST(D.Cantidad AS DOUBLE) AS Cantidad,
           NULL AS ClaveUnidad, D.Moneda, D.TipoCambio, D.Precio AS PrecioUnitarioD, D.PrecioMN AS PrecioUnitarioDMN,
           D.PorcentajeDeDescuento AS PorcentajeDescuentoD,
           D.Cantidad * D.Precio - D.Importe AS ImporteDescuentoD, D.Cantidad * D.PrecioMN - D.ImporteMN AS ImporteDescuentoDMN,
           D.Precio * (1 - D.PorcentajeDeDescuento / 100) AS PrecioFinalD, D.PrecioMN * (1 - D.PorcentajeDeDescuento / 100) AS PrecioFinalDMN,
           CAST(D.Importe AS DOUBLE) AS ImporteVentaD, CAST(D.ImporteMN AS DOUBLE) AS ImporteVentaDMN,
           D.NumeroDeSerie AS `Numero de serie`, D.ListaDePrecios AS `Lista de precios`, D.IdCompraE, D.IdCompraD,
           E.Cliente, C.Nombre AS ClienteNombre
      FROM VentasD D
      JOIN VentasE E ON E.IdVentaE = D.IdVentaE
      LEFT JOIN AVI023CLI C ON C.Cliente = E.Cliente
     WHERE E.Almacen = pAlmacen AND D.ProductoSobrePedido AND NOT E.OperacionCancelada
       AND (pFechaDesde IS NULL OR E.FechaDeVenta >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR E.FechaDeVenta < DATE(pFechaHasta) + INTERVAL 1 DAY)
       AND NOT EXISTS (SELECT 1 FROM PedidosD P WHERE P.IdVentaE = D.IdVentaE AND P.IdVentaD = D.IdVentaD)
     ORDER BY D.IdVentaE, D.IdVentaD;
END //
DELIMITER ;
