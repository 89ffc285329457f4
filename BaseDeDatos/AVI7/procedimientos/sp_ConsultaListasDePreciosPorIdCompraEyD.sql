-- Los precios, en cada lista (-1: todas), del producto de un renglón de compra
-- (042 clsMantProductos.DSDatosProductoVenta, tabla LDP).
DROP PROCEDURE IF EXISTS sp_ConsultaListasDePreciosPorIdCompraEyD;
DELIMITER //
CREATE PROCEDURE sp_ConsultaListasDePreciosPorIdCompraEyD(IN pIdCompraE INT, IN pIdCompraD INT, IN pMoneda VARCHAR(3),
    IN pTipoCambio DECIMAL(18,6), IN pOpcionDePrecio INT, IN pLista INT, IN pFecha DATETIME)
BEGIN
    SELECT L.Lista, L.Producto, L.Precio, L.Descuento, L.VigenciaDesde, L.VigenciaHasta
      FROM AVI015PLP L
      JOIN AVI014COMD D ON D.Producto = L.Producto
     WHERE D.IdCompraE = pIdCompraE AND D.IdCompraD = pIdCompraD AND (pLista = -1 OR L.Lista = pLista)
     ORDER BY L.Lista;
END //
DELIMITER ;
