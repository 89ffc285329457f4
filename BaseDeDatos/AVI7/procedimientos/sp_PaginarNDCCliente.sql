-- Una página de las notas de crédito a clientes, las más recientes primero, por cliente (0: todos), parte de la
-- descripción, periodo (dd-MM-yyyy), motivo (D devolución, S sobrante) y tipo (T todas, A aplicadas, V vigentes);
-- pPageCount devuelve las páginas (042 clsMantNDCCliente.PaginarNDCCliente; 065 ucNotasDeCredito).
DROP PROCEDURE IF EXISTS sp_PaginarNDCCliente;
DELIMITER //
CREATE PROCEDURE sp_PaginarNDCCliente(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT, IN pCliente INT,
    IN pDescripcion VARCHAR(250), IN pFecDsd VARCHAR(10), IN pFecHst VARCHAR(10), IN pMNC CHAR(1), IN pTNC CHAR(1))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpNDC;
    CREATE TEMPORARY TABLE tmpNDC AS
    SELECT n.IdNDCE, n.NotaDeCredito, n.Descripcion, n.FechaNDC, IFNULL(n.Hora, n.FechaNDC) AS HoraNDC, n.Cliente, c.Nombre,
           CASE WHEN n.ValorAplicado = 0 THEN '' WHEN n.ValorAplicado >= n.ImporteDevolucion THEN 'T' ELSE 'P' END AS NotaAplicada,
           '' AS IdVentaAplicada, n.Moneda, n.TipoCambio, n.ImporteDevolucion, n.ImporteDevolucionMN,
           n.Cancelada AS NotaCancelada, DATE(n.FechaCancelacion) AS FechaCancelacion, DATE_FORMAT(n.FechaCancelacion, '%H:%i:%s') AS HoraCancelacion,
           n.MotivoCancelacion, n.Usuario
      FROM NotasDeCreditoE n
      JOIN AVI023CLI c ON c.Cliente = n.Cliente
     WHERE (IFNULL(pCliente, 0) = 0 OR n.Cliente = pCliente)
       AND (IFNULL(pDescripcion, '') = '' OR n.Descripcion LIKE CONCAT('%', pDescripcion, '%'))
       AND (pFecDsd IS NULL OR n.FechaNDC >= STR_TO_DATE(pFecDsd, '%d-%m-%Y'))
       AND (pFecHst IS NULL OR n.FechaNDC < STR_TO_DATE(pFecHst, '%d-%m-%Y') + INTERVAL 1 DAY)
       AND (pMNC IS NULL OR n.NotaPorSobrante = (pMNC = 'S'))
       AND (IFNULL(pTNC, 'T') = 'T' OR (pTNC = 'A') = (n.ValorAplicado >= n.ImporteDevolucion));
    SELECT GREATEST(1, CEIL(COUNT(*) / pPageSize)) INTO pPageCount FROM tmpNDC;
    SELECT * FROM tmpNDC ORDER BY FechaNDC DESC, IdNDCE DESC LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpNDC;
END //
DELIMITER ;
