-- El encabezado de una venta con su cliente e importes (042 clsMantOpCaja.DatosVenta y
-- DSDatosVentaYVentaDetalle; 051 frmConsultaVenta). No hay catálogo de vendedores aún:
-- VendedorNombre sale vacío.
DROP PROCEDURE IF EXISTS sp_DatosVenta;
DELIMITER //
CREATE PROCEDURE sp_DatosVenta(IN pIdVentaE INT)
BEGIN
    SELECT v.Almacen, v.Caja, v.Operacion, v.IdVentaE, DATE(v.FechaDeVenta) AS `Fecha de venta`, v.FechaDeVenta AS `Hora de venta`,
           v.IdCotizacion, v.OrdenDeCompra, v.Moneda, v.TipoCambio, v.Vendedor, NULL AS VendedorNombre,
           v.Cliente, c.Nombre AS ClienteNombre, v.OperacionCancelada AS `Operacion cancelada`,
           v.LetraDeFactura AS `Letra de Factura`, v.NumeroDeFactura AS `Numero de Factura`, v.MetodoDePago, v.FormaDePago,
           COALESCE((SELECT SUM(d.Importe) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVenta,
           COALESCE((SELECT SUM(d.ImporteMN) FROM VentasD d WHERE d.IdVentaE = v.IdVentaE), 0) AS ImporteVentaMN
      FROM VentasE v
      LEFT JOIN AVI023CLI c ON c.Cliente = v.Cliente
     WHERE v.IdVentaE = pIdVentaE;
END //
DELIMITER ;
