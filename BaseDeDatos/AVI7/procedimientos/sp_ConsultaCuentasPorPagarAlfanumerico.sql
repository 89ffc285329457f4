-- Una página de cuentas por pagar (042 clsMantCXP.ConsultaCuentasPorPagarAlfanumerico): TipoDeRegistro
-- '-' las que tienen saldo, '=' las pagadas, '+' las sobrepagadas, '*' las canceladas; MetodoDePago
-- es la lista entrecomillada de métodos de la compra ('PPD','PUE'). PageCount devuelve las páginas.
DROP PROCEDURE IF EXISTS sp_ConsultaCuentasPorPagarAlfanumerico;
DELIMITER //
CREATE PROCEDURE sp_ConsultaCuentasPorPagarAlfanumerico(IN pPageSize INT, IN pPageNum INT, OUT pPageCount INT,
    IN pProveedor VARCHAR(250), IN pTipoDeRegistro VARCHAR(1), IN pMetodoDePago VARCHAR(100))
BEGIN
    DECLARE vDesde INT DEFAULT (GREATEST(pPageNum, 1) - 1) * pPageSize;
    DROP TEMPORARY TABLE IF EXISTS tmpCXP;
    CREATE TEMPORARY TABLE tmpCXP AS
    SELECT c.IdCompraE, c.Proveedor, c.ProveedorNombre, c.Fecha, c.Remision, c.SFactura, c.NFactura, c.FechaFactura,
           c.MonedaCompra, c.TipoCambioCompra, c.ImporteCompraMN, c.PagadoMN, c.Saldo
      FROM vwCuentasPorPagar c
     WHERE c.ProveedorNombre LIKE CONCAT('%', IFNULL(pProveedor, ''), '%')
       AND FIND_IN_SET(CONCAT('''', c.MetodoDePago, ''''), REPLACE(pMetodoDePago, ' ', '')) > 0
       AND CASE pTipoDeRegistro WHEN '*' THEN c.Cancelada = 1
                                WHEN '-' THEN c.Cancelada = 0 AND c.Saldo > 0
                                WHEN '=' THEN c.Cancelada = 0 AND c.Saldo = 0
                                WHEN '+' THEN c.Cancelada = 0 AND c.Saldo < 0 END;
    SELECT CEILING(COUNT(*) / pPageSize) INTO pPageCount FROM tmpCXP;
    SELECT * FROM tmpCXP ORDER BY IdCompraE LIMIT vDesde, pPageSize;
    DROP TEMPORARY TABLE tmpCXP;
END //
DELIMITER ;
