-- Productos comprados por proveedor (042 clsRptsCompras.ReporteDeComprasPorProveedor; 125 lo pasa al reporte
-- como tabla Compras): los renglones comprados en el almacén y el periodo, del proveedor, método y forma de
-- pago, tipo de documento y producto elegidos (0 o vacío: todos; la descripción se busca como parte del texto).
DROP PROCEDURE IF EXISTS sp_ReporteDeComprasPorProveedor;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeComprasPorProveedor(IN pAlmacen INT, IN pProveedor INT, IN pMetodoDePago VARCHAR(3),
    IN pFormaDePago VARCHAR(10), IN pTipoDeDocumento VARCHAR(2), IN pProducto VARCHAR(30), IN pProductoDescripcion VARCHAR(250),
    IN pTipoDeSeleccion INT, IN pTipoDePeriodo INT, IN pPeriodo INT, IN pAnio INT, IN pFechaInicio DATE, IN pFechaTermino DATE)
BEGIN
    SELECT c.Proveedor, v.Nombre, c.IdCompraE, c.Fecha, COALESCE(c.NFactura, c.Remision) AS Documento,
           d.Producto, d.Descripcion, d.Cantidad, d.Costo, d.Importe
      FROM AVI014COM c
      JOIN AVI014COMD d ON d.IdCompraE = c.IdCompraE
      LEFT JOIN AVI010PRV v ON v.Proveedor = c.Proveedor
     WHERE c.Almacen = pAlmacen
       AND (COALESCE(pProveedor, 0) = 0 OR c.Proveedor = pProveedor)
       AND (COALESCE(pMetodoDePago, '') = '' OR c.MetodoDePago = pMetodoDePago)
       AND (COALESCE(pTipoDeDocumento, '') = '' OR c.TipoDeDocumento = pTipoDeDocumento)
       AND (COALESCE(pProducto, '') = '' OR d.Producto = pProducto)
       AND (COALESCE(pProductoDescripcion, '') = '' OR d.Descripcion LIKE CONCAT('%', pProductoDescripcion, '%'))
       AND fn_EnPeriodo(c.Fecha, pTipoDeSeleccion, pTipoDePeriodo, pPeriodo, pAnio, pFechaInicio, pFechaTermino)
     ORDER BY v.Nombre, c.Fecha, d.IdCompraD;
END //
DELIMITER ;
