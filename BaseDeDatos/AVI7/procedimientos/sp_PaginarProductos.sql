-- Una página de la tabla o vista pTabla con las condiciones y el orden que arma la pantalla
-- (042 clsMantProductos.PaginarProductos; 004 ucProductos sobre vw_ComprasCompleto); los
-- corchetes de sus nombres de columna pasan a comillas invertidas. pPageCount devuelve las páginas.
DROP PROCEDURE IF EXISTS sp_PaginarProductos;
DELIMITER //
CREATE PROCEDURE sp_PaginarProductos(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
                                     IN pTabla VARCHAR(128), IN pCondiciones TEXT, IN pOrdenadoPor VARCHAR(250))
BEGIN
    DECLARE vDonde TEXT DEFAULT REPLACE(REPLACE(IFNULL(NULLIF(TRIM(pCondiciones), ''), '1 = 1'), '[', '`'), ']', '`');
    DECLARE vOrden TEXT DEFAULT REPLACE(REPLACE(IFNULL(NULLIF(TRIM(pOrdenadoPor), ''), '1'), '[', '`'), ']', '`');
    SET @vSql = CONCAT('SELECT GREATEST(1, CEIL(COUNT(*) / ', pPageSize, ')) INTO @vPaginas FROM `', pTabla, '` WHERE ', vDonde);
    PREPARE vConsulta FROM @vSql;
    EXECUTE vConsulta;
    DEALLOCATE PREPARE vConsulta;
    SET pPageCount = @vPaginas;
    SET @vSql = CONCAT('SELECT * FROM `', pTabla, '` WHERE ', vDonde, ' ORDER BY ', vOrden,
                       ' LIMIT ', (GREATEST(pPageNum, 1) - 1) * pPageSize, ', ', pPageSize);
    PREPARE vConsulta FROM @vSql;
    EXECUTE vConsulta;
    DEALLOCATE PREPARE vConsulta;
END //
DELIMITER ;
