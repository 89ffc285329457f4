-- Una página de las categorías cuya descripción contiene el texto buscado; pPageCount devuelve las páginas (042 clsMantProductosYServicios.PaginarCategoriasPYS).
DROP PROCEDURE IF EXISTS sp_PaginarCategoriasPYS;
DELIMITER //
CREATE PROCEDURE sp_PaginarCategoriasPYS(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pCategoria VARCHAR(100))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM CategoriasPYS
     WHERE IFNULL(pCategoria, '') = '' OR Descripcion LIKE CONCAT('%', pCategoria, '%');
    SELECT Categoria, Descripcion, Usuario, FechaActualizacion FROM CategoriasPYS
     WHERE IFNULL(pCategoria, '') = '' OR Descripcion LIKE CONCAT('%', pCategoria, '%')
     ORDER BY Categoria LIMIT vDesde, pPageSize;
END //
DELIMITER ;
