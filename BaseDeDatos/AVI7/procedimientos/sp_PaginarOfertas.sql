-- Una página de las ofertas (042 clsALVIVIO.clsMantOfertas.PaginarOfertas; 053 ucOfertas): pCondiciones y
-- pOrdenadoPor los arma la pantalla en el SQL de SQL Server ([columna]); pPageCount devuelve las páginas.
DROP PROCEDURE IF EXISTS sp_PaginarOfertas;
DELIMITER //
CREATE PROCEDURE sp_PaginarOfertas(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
                                   IN pCondiciones TEXT, IN pOrdenadoPor TEXT)
BEGIN
    DECLARE vDonde TEXT DEFAULT IF(IFNULL(pCondiciones, '') = '', '', CONCAT(' WHERE ', pCondiciones));
    DECLARE vOrden TEXT DEFAULT REPLACE(REPLACE(IFNULL(pOrdenadoPor, ''), '[', '`'), ']', '`');
    SET @vPaginas = 0;
    SET @vSql = CONCAT('SELECT GREATEST(1, CEIL(COUNT(*) / ', pPageSize, ')) INTO @vPaginas FROM vwOfertas', vDonde);
    PREPARE vConsulta FROM @vSql; EXECUTE vConsulta; DEALLOCATE PREPARE vConsulta;
    SET pPageCount = @vPaginas;
    SET @vSql = CONCAT('SELECT IdOfertaE, DescripcionOferta, Almacen, AlmacenNombre, Departamento, DepartamentoDescripcion,',
                       ' Familia, FamiliaDescripcion, Marca, MarcaDescripcion, TipoDeOferta, TipoDeOfertaDescripcion,',
                       ' FechaIniciar, FechaTerminar, SoloEfectivo, Usuario, FechaActualizacion FROM vwOfertas', vDonde, ' ', vOrden,
                       ' LIMIT ', (GREATEST(pPageNum, 1) - 1) * pPageSize, ', ', pPageSize);
    PREPARE vConsulta FROM @vSql; EXECUTE vConsulta; DEALLOCATE PREPARE vConsulta;
END //
DELIMITER ;
