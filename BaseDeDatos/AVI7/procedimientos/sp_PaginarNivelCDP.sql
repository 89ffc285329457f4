-- Una página de los códigos de la tabla de nivel que se nombra, filtrados por código (pNivelN) o por
-- descripción (pNivelX); pPageCount devuelve las páginas (042 clsMantNivelesCDP.PaginarNiveles).
DROP PROCEDURE IF EXISTS sp_PaginarNivelCDP;
DELIMITER //
CREATE PROCEDURE sp_PaginarNivelCDP(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pTabla VARCHAR(30),
                                    IN pNivelN VARCHAR(20), IN pNivelX VARCHAR(60))
BEGIN
    SET pPageCount = 0;
    IF pTabla REGEXP '^AVI015CNFN[1-6]$' THEN
        SET @n = CONCAT('%', IFNULL(pNivelN, ''), '%'), @x = CONCAT('%', IFNULL(pNivelX, ''), '%'),
            @tam = pPageSize, @desde = (GREATEST(pPageNum, 1) - 1) * pPageSize;
        SET @sqlNivel = CONCAT('SELECT GREATEST(1, CEIL(COUNT(*) / ?)) INTO @paginas FROM ', pTabla, ' WHERE Codigo LIKE ? AND Descripcion LIKE ?');
        PREPARE cuenta FROM @sqlNivel;
        EXECUTE cuenta USING @tam, @n, @x;
        DEALLOCATE PREPARE cuenta;
        SET pPageCount = @paginas;
        SET @sqlNivel = CONCAT('SELECT IdEstructura, Codigo, Descripcion FROM ', pTabla,
                               ' WHERE Codigo LIKE ? AND Descripcion LIKE ? ORDER BY IdEstructura, Codigo LIMIT ?, ?');
        PREPARE pagina FROM @sqlNivel;
        EXECUTE pagina USING @n, @x, @desde, @tam;
        DEALLOCATE PREPARE pagina;
    END IF;
END //
DELIMITER ;
