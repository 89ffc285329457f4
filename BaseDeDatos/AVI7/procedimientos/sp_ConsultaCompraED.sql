-- Una partida de compra completada en el editor de productos, con su presentación, marca, departamento
-- y familia, sus piezas, su precio de venta en la primera lista y el porcentaje de utilidad de ese precio
-- sobre su costo (042 clsMantCompras.ConsultaCompraED; 057 ucIngresarCompra, al procesar la partida).
DROP PROCEDURE IF EXISTS sp_ConsultaCompraED;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCompraED(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT d.IdCompraE, d.IdCompraD, d.Producto, IFNULL(r.Descripcion, '') AS Presentacion,
           d.Contenido AS ContenidoDeLaPresentacion, d.ClaveUnidad, IFNULL(m.Descripcion, '') AS Marca,
           IFNULL(p.Descripcion, '') AS Departamento, IFNULL(f.Descripcion, '') AS Familia, d.Cantidad AS PiezasSurtidas,
           IFNULL(l.Precio, 0) AS ValorVentaL0,
           IFNULL(ROUND((l.Precio - d.Costo * d.TipoCambio) * 100 / NULLIF(d.Costo * d.TipoCambio, 0), 2), 0) AS UtilidadVVL0,
           d.ClaveProdServ
      FROM AVI014COMD d
      LEFT JOIN AVI009PRE r ON r.Presentacion = d.Presentacion
      LEFT JOIN AVI013MAR m ON m.Marca = d.Marca
      LEFT JOIN AVI007DEP p ON p.Departamento = d.Departamento
      LEFT JOIN AVI008FAM f ON f.Familia = d.Familia
      LEFT JOIN AVI015PLP l ON l.Producto = d.Producto
            AND l.Lista = (SELECT MIN(x.Lista) FROM AVI015PLP x WHERE x.Producto = d.Producto)
     WHERE d.IdCompraE = pIdCompraE AND d.IdCompraD = pIdCompraD;
END //
DELIMITER ;
