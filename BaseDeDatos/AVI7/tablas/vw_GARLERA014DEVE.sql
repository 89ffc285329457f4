-- Devoluciones a proveedor con su compra, sucursal, proveedor y totales (068 ucDevolucionesProveedor):
-- las piezas devueltas y, como la captura los muestra, la suma de los costos, descuentos y precios
-- finales de sus renglones y el total de las piezas a su precio final. Su Fecha es el día, como la
-- compara el filtro de fechas de la pantalla.
CREATE OR REPLACE VIEW vw_GARLERA014DEVE AS
SELECT e.IdDevolucionE, DATE(e.Fecha) AS Fecha, e.IdCompraEO, c.Almacen AS AlmacenCompra, IFNULL(a.Nombre, '') AS AlmacenNombreCompra,
       c.Proveedor, IFNULL(p.Nombre, '') AS ProveedorNombre, e.Motivo,
       IFNULL(SUM(d.Cantidad), 0) AS Cantidad, IFNULL(SUM(d.CostoMN), 0) AS TotalCostoMN,
       IFNULL(SUM(d.CostoMN * d.PorcentajeDescuentoMN / 100), 0) AS TotalImporteDescuentoMN,
       IFNULL(SUM(d.CostoMN * (1 - d.PorcentajeDescuentoMN / 100)), 0) AS TotalPrecioFinalMN,
       IFNULL(SUM(d.Cantidad * d.CostoMN * (1 - d.PorcentajeDescuentoMN / 100)), 0) AS TotalFinalMN,
       e.Usuario, e.`Fecha de actualizacion` AS FechaDeActualizacion
  FROM AVI014DEVE e
  JOIN AVI014COM c ON c.IdCompraE = e.IdCompraEO
  LEFT JOIN AVI002ALM a ON a.Almacen = c.Almacen
  LEFT JOIN AVI010PRV p ON p.Proveedor = c.Proveedor
  LEFT JOIN AVI014DEVD d ON d.IdDevolucionE = e.IdDevolucionE
 GROUP BY e.IdDevolucionE;
