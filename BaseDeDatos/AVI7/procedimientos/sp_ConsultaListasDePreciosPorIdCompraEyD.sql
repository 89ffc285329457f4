-- Las listas de precios de una partida de compra, un renglón por lista en su orden, con el precio
-- que tiene su producto en cada una y la utilidad sobre el costo; con pLista, la lista asignada al
-- cliente (-1 si no tiene), cada renglón da la de pLista: quienes los leen toman el número de lista
-- como posición del renglón (089 TrabajarPrecios) y la caja y el cotizador ofrecen al cliente una
-- sola opción, la primera (042
-- clsMantListasDePrecios.ConsultaListasDePreciosPorProducto; 095 ucCapturarPrecios;
-- clsMantProductos.DSDatosProductoVenta, tabla LDP, lee Producto, Precio, Descuento y su vigencia;
-- 022 ucConsultaPrecio muestra el Precio de venta; la caja de 056 lee también si la lista requiere
-- autorización y el precio en moneda nacional).
DROP PROCEDURE IF EXISTS sp_ConsultaListasDePreciosPorIdCompraEyD;
DELIMITER //
CREATE PROCEDURE sp_ConsultaListasDePreciosPorIdCompraEyD(IN pIdCompraE INT, IN pIdCompraD INT, IN pMonedaVenta VARCHAR(3),
                                                          IN pTipoCambio DECIMAL(18,6), IN pOpcionDePrecio INT,
                                                          IN pLista INT, IN pFecha DATETIME)
BEGIN
    SELECT l.Lista, d.Producto, IFNULL(p.Precio, 0) AS Precio, IFNULL(p.Precio, 0) AS PrecioDeVenta, IFNULL(p.Precio, 0) * d.TipoCambio AS PrecioDeVentaMN, IFNULL(p.Precio, 0) AS `Precio de venta`, l.Porcentaje,
           IFNULL(p.Precio, 0) - IFNULL(b.Precio, 0) AS `Diferencia en relacion a lista base`,
           CASE WHEN d.Costo > 0 THEN (IFNULL(p.Precio, 0) - d.Costo) / d.Costo * 100 ELSE 0 END AS Utilidad,
           IFNULL(p.Descuento, 0) AS Descuento, p.VigenciaDesde, p.VigenciaHasta, IFNULL(p.Precio, 0) AS PrecioFinal, IFNULL(p.Precio, 0) * d.TipoCambio AS PrecioFinalMN,
           0 AS `Hasta agotar existencias`, CAST(NULL AS DATETIME) AS `Vigencia desde`,
           CAST(NULL AS DATETIME) AS `Vigencia hasta`, 0 AS `Valor en puntos`,
           l.`Mostrar como opcion de precio`, 0 AS `Cantidad inicial de producto para precio`,
           0 AS `Cantidad final de producto para precio`, l.`Requiere autorizacion`
      FROM AVI014COMD d
      JOIN AVI014PLP r
      JOIN AVI014PLP l ON l.Lista = IF(pLista = -1, r.Lista, pLista)
      LEFT JOIN AVI015PLP p ON p.Producto = d.Producto AND p.Lista = l.Lista
      LEFT JOIN AVI015PLP b ON b.Producto = d.Producto AND b.Lista = 0
     WHERE d.IdCompraE = pIdCompraE AND d.IdCompraD = pIdCompraD
     ORDER BY r.Lista;
END //
DELIMITER ;
