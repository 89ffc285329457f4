-- Productos vendidos por cliente (042 clsRptsVentas.ReporteDeVentasPorCliente; 005 lo pasa al reporte como
-- tabla Ventas): los renglones vendidos en el almacén y el periodo, del cliente, método y forma de pago
-- y producto elegidos (0 o vacío: todos; la descripción se busca como parte del texto).
DROP PROCEDURE IF EXISTS sp_ReporteDeVentasPorCliente;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeVentasPorCliente(IN pAlmacen INT, IN pCliente INT, IN pMetodoDePago VARCHAR(3),
    IN pFormaDePago VARCHAR(10), IN pProducto VARCHAR(30), IN pProductoDescripcion VARCHAR(250),
    IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT, IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE,
    IN pFechaTermino DATE)
BEGIN
    SELECT e.Cliente, c.Nombre, e.IdVentaE AS Venta, e.FechaDeVenta AS Fecha, e.MetodoDePago, e.FormaDePago,
           d.Producto, d.Descripcion, d.Cantidad, d.Precio, d.Importe
      FROM VentasE e
      JOIN VentasD d ON d.IdVentaE = e.IdVentaE
      LEFT JOIN AVI023CLI c ON c.Cliente = e.Cliente
     WHERE (COALESCE(pAlmacen, 0) = 0 OR e.Almacen = pAlmacen)
       AND (COALESCE(pCliente, 0) = 0 OR e.Cliente = pCliente)
       AND (COALESCE(pMetodoDePago, '') = '' OR e.MetodoDePago = pMetodoDePago)
       AND (COALESCE(pFormaDePago, '') = '' OR e.FormaDePago = pFormaDePago)
       AND (COALESCE(pProducto, '') = '' OR d.Producto = pProducto)
       AND (COALESCE(pProductoDescripcion, '') = '' OR d.Descripcion LIKE CONCAT('%', pProductoDescripcion, '%'))
       AND fn_EnPeriodo(e.FechaDeVenta, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
     ORDER BY c.Nombre, e.FechaDeVenta, d.IdVentaD;
END //
DELIMITER ;
