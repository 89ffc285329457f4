-- Reporte de productos (042 clsMantProductos.DSReporteDeProductos; 120 ucRptProductos lo pasa al reporte como
-- tabla Productos): los productos de la marca, el departamento y la familia elegidos (0: todos), con sus
-- descripciones, ordenados por Producto o por Descripcion.
DROP PROCEDURE IF EXISTS sp_ReporteDeProductos;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeProductos(IN pAlmacen INT, IN pMarca INT, IN pDepartamento INT, IN pFamilia INT,
    IN pOrdenadoPor VARCHAR(50))
BEGIN
    SELECT p.Producto, p.Descripcion, p.Marca, m.Descripcion AS `Descripcion de la marca`,
           p.Departamento, d.Descripcion AS `Descripcion del departamento`,
           p.Familia, f.Descripcion AS `Descripcion de la familia`
      FROM AVI015PRO p
      LEFT JOIN AVI013MAR m ON m.Marca = p.Marca
      LEFT JOIN AVI007DEP d ON d.Departamento = p.Departamento
      LEFT JOIN AVI008FAM f ON f.Familia = p.Familia
     WHERE (COALESCE(pMarca, 0) = 0 OR p.Marca = pMarca)
       AND (COALESCE(pDepartamento, 0) = 0 OR p.Departamento = pDepartamento)
       AND (COALESCE(pFamilia, 0) = 0 OR p.Familia = pFamilia)
     ORDER BY CASE WHEN pOrdenadoPor = 'Descripcion' THEN p.Descripcion END, p.Producto;
END //
DELIMITER ;
