-- Una página de los kits armados de un almacén (las partidas de compra marcadas KitArmado), los más
-- recientes primero, por periodo (nulo: sin periodo); pSituacion 0 los da todos; pPageCount devuelve
-- las páginas (042 clsMantKits.PaginarKits, 031 ucKits).
DROP PROCEDURE IF EXISTS sp_PaginarKitsDeProductos;
DELIMITER //
CREATE PROCEDURE sp_PaginarKitsDeProductos(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pAlmacen INT, IN pSituacion INT, IN pFechaDesde DATETIME, IN pFechaHasta DATETIME)
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpKits;
    CREATE TEMPORARY TABLE tmpKits AS
    SELECT D.IdCompraE, D.IdCompraD, D.Producto, D.Descripcion, D.Cantidad, D.Costo, E.Fecha
      FROM AVI014COMD D
      JOIN AVI014COM E ON E.IdCompraE = D.IdCompraE
     WHERE D.KitArmado = 1 AND E.Almacen = pAlmacen
       AND (pFechaDesde IS NULL OR E.Fecha >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR E.Fecha < DATE(pFechaHasta) + INTERVAL 1 DAY);
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM tmpKits;
    SELECT * FROM tmpKits ORDER BY Fecha DESC, IdCompraD DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpKits;
END //
DELIMITER ;
