-- Reporte de listas de precios (042 clsMantProductos.DSListaDePrecios; 121 ucRptListasDePrecios lo pasa al
-- reporte como tabla LDP): el precio de cada producto en cada lista, con la descripción de la lista,
-- ordenado por Producto o por Descripcion.
DROP PROCEDURE IF EXISTS sp_ReporteListasDePrecios;
DELIMITER //
CREATE PROCEDURE sp_ReporteListasDePrecios(IN pOrdenadoPor VARCHAR(50))
BEGIN
    SELECT p.Producto, p.Descripcion, l.Lista, b.Descripcion AS `Descripcion de la lista`, l.Precio
      FROM AVI015PLP l
      JOIN AVI015PRO p ON p.Producto = l.Producto
      LEFT JOIN AVI014PLP b ON b.Lista = l.Lista
     ORDER BY CASE WHEN pOrdenadoPor = 'Descripcion' THEN p.Descripcion END, p.Producto, l.Lista;
END //
DELIMITER ;
