-- Una página de las subcategorías de una categoría cuya descripción contiene el texto buscado (042 clsMantProductosYServicios.PaginarSubCategoriasPYS).
DROP PROCEDURE IF EXISTS sp_PaginarSubCategoriasPYS;
DELIMITER //
CREATE PROCEDURE sp_PaginarSubCategoriasPYS(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pCategoria VARCHAR(10), IN pSubCategoria VARCHAR(100))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM SubCategoriasPYS
     WHERE Categoria = pCategoria AND (IFNULL(pSubCategoria, '') = '' OR Descripcion LIKE CONCAT('%', pSubCategoria, '%'));
    SELECT Categoria, SubCategoria, Descripcion, Usuario, FechaActualizacion FROM SubCategoriasPYS
     WHERE Categoria = pCategoria AND (IFNULL(pSubCategoria, '') = '' OR Descripcion LIKE CONCAT('%', pSubCategoria, '%'))
     ORDER BY SubCategoria LIMIT vDesde, pPageSize;
END //
DELIMITER ;
