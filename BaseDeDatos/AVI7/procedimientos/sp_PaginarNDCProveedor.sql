-- Una página de las notas de crédito de proveedores, las más recientes primero, por proveedor (0:
-- todos), parte de la descripción, periodo (dd-MM-yyyy) y tipo (T todas, A aplicadas, V vigentes);
-- pPageCount devuelve las páginas (042 clsMantNDCProveedor.PaginarNDCProveedor).
DROP PROCEDURE IF EXISTS sp_PaginarNDCProveedor;
DELIMITER //
CREATE PROCEDURE sp_PaginarNDCProveedor(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pProveedor INT, IN pDescripcion VARCHAR(250), IN pFecDsd VARCHAR(10), IN pFecHst VARCHAR(10),
    IN pTNC CHAR(1))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpNDC;
    CREATE TEMPORARY TABLE tmpNDC AS
    SELECT n.Proveedor, p.Nombre, n.IdNDCE, n.Descripcion, n.FechaNDC AS Fecha, n.TipoDeDocumento, n.SFactura,
           n.NFactura, n.Moneda, n.TipoCambio, n.ImporteDevolucion AS Valor, n.Complemento_UUID AS UUID, n.IdCompraE,
           n.NombrePDF IS NOT NULL AS PDFCargado, n.NombrePDF, n.Usuario, n.FechaActualizacion
      FROM AVI032NDP n
      JOIN AVI010PRV p ON p.Proveedor = n.Proveedor
     WHERE (pProveedor = 0 OR n.Proveedor = pProveedor)
       AND (pDescripcion IS NULL OR n.Descripcion LIKE CONCAT('%', pDescripcion, '%'))
       AND (pFecDsd IS NULL OR n.FechaNDC >= STR_TO_DATE(pFecDsd, '%d-%m-%Y'))
       AND (pFecHst IS NULL OR n.FechaNDC < STR_TO_DATE(pFecHst, '%d-%m-%Y') + INTERVAL 1 DAY)
       AND (IFNULL(pTNC, 'T') = 'T' OR (pTNC = 'A' AND n.IdCompraE IS NOT NULL) OR (pTNC = 'V' AND n.IdCompraE IS NULL));
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM tmpNDC;
    SELECT * FROM tmpNDC ORDER BY Fecha DESC, IdNDCE DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpNDC;
END //
DELIMITER ;
