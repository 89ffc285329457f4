-- El producto cuyo código alterno es el capturado, con los datos de su última partida de compra, como
-- sp_DatosProductoIdCompraD (042 clsMantCompras.ConsultaProductosPorCodigoAlterno ← 004 ucProducto
-- BuscarInformacionDelCodigoAlterno, que llena el editor con ellos).
DROP PROCEDURE IF EXISTS sp_ConsultaProductosPorCodigoAlterno;
DELIMITER //
CREATE PROCEDURE sp_ConsultaProductosPorCodigoAlterno(IN pProducto VARCHAR(50))
BEGIN
    SELECT d.IdCompraE, d.IdCompraD, d.Producto, d.Descripcion, d.ClaveProdServ,
           c.Descripcion AS ClaveProdServDescripcion, d.ClaveUnidad, d.CodigoAlterno AS `Codigo alterno`,
           d.Presentacion, COALESCE(p.`Permite fracciones`, 0) AS `Permite fracciones`, d.Contenido AS ContenidoDeLaPresentacion, d.Marca, d.Departamento, d.Familia,
           d.Almacen AS AlmacenDeposito, d.Nave AS NaveDeposito, d.Zona AS ZonaDeposito, d.Modelo, d.Color, d.Talla,
           d.Alto AS AltoProducto, d.Ancho AS AnchoProducto, d.Largo AS LargoProducto, d.Volumen AS VolumenProducto,
           d.Moneda, d.Moneda AS MonedaDescripcion, d.Costo, d.Costo * d.TipoCambio AS CostoMN,
           d.Costo * (1 - d.PorcentajeDescuento / 100) AS CostoFinal,
           d.Costo * (1 - d.PorcentajeDescuento / 100) * d.TipoCambio AS CostoFinalMN,
           d.Cantidad AS PiezasSurtidas, d.Cantidad AS PiezasExistencia, d.KitArmado AS `Kit armado`,
           d.ProductoPP AS ProductoSobrePedido, d.RequiereSP AS RequiereSubProducto, CAST(NULL AS SIGNED) AS PSPIdPedidoD,
           d.ProductoSimilar1, s1.Descripcion AS ProductoSimilar1Descripcion, d.ProductoSimilar2,
           s2.Descripcion AS ProductoSimilar2Descripcion, d.ProductoSimilar3, s3.Descripcion AS ProductoSimilar3Descripcion,
           d.Usuario, d.`Fecha de actualizacion` AS FechaDeActualizacion
      FROM AVI014COMD d
      LEFT JOIN SAT.SATClaveProdServ c ON c.ClaveProdServ = d.ClaveProdServ
      LEFT JOIN AVI009PRE p ON p.Presentacion = d.Presentacion
      LEFT JOIN AVI015PRO s1 ON s1.Producto = d.ProductoSimilar1
      LEFT JOIN AVI015PRO s2 ON s2.Producto = d.ProductoSimilar2
      LEFT JOIN AVI015PRO s3 ON s3.Producto = d.ProductoSimilar3
     WHERE d.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE CodigoAlterno = pProducto);
END //
DELIMITER ;
