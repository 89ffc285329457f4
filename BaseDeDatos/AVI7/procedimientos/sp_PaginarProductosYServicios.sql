-- Una página de los productos y servicios de una subcategoría cuya descripción contiene el texto buscado (042 clsMantProductosYServicios.PaginarProductosYServicios).
DROP PROCEDURE IF EXISTS sp_PaginarProductosYServicios;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductosYServicios(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(10), IN pDescripcion VARCHAR(150))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM ProductosYServicios
     WHERE Categoria = pCategoria AND SubCategoria = pSubCategoria
       AND (IFNULL(pDescripcion, '') = '' OR Descripcion LIKE CONCAT('%', pDescripcion, '%'));
    SELECT Codigo, Descripcion, Categoria, SubCategoria, Usuario, FechaActualizacion FROM ProductosYServicios
     WHERE Categoria = pCategoria AND SubCategoria = pSubCategoria
       AND (IFNULL(pDescripcion, '') = '' OR Descripcion LIKE CONCAT('%', pDescripcion, '%'))
     ORDER BY Codigo LIMIT vDesde, pPageSize;
END //
DELIMITER ;
