-- Las notas de crédito de clientes vigentes (sin cancelar y con valor por aplicar), por cliente (su número
-- o parte de su nombre) o por periodo de emisión, con las columnas en el orden en que 024 ucBuscarNDC
-- las entrega (042 clsMantNotasDeCredito.BuscarNotasDeCredito; 050 las aplica a un pago). El vendedor
-- llega siempre vacío.
DROP PROCEDURE IF EXISTS sp_BuscarNotasDeCredito;
DELIMITER //
CREATE PROCEDURE sp_BuscarNotasDeCredito(IN pCliente VARCHAR(250), IN pVendedor VARCHAR(250), IN pFechaDesde DATETIME, IN pFechaHasta DATETIME)
BEGIN
    SELECT n.IdNDCE, n.NotaDeCredito, n.FechaNDC, n.Cliente, c.Nombre AS ClienteNombre, n.IdVentaEO, n.FormaDePago,
           n.Moneda, n.TipoCambio, n.ImporteDevolucion - n.ValorAplicado AS Valor,
           n.ImporteDevolucionMN - n.ValorAplicadoMN AS ValorMN, n.Descripcion, n.UUID, n.NotaPorSobrante
      FROM NotasDeCreditoE n
      JOIN AVI023CLI c ON c.Cliente = n.Cliente
     WHERE NOT n.Cancelada AND n.ImporteDevolucion > n.ValorAplicado
       AND (IFNULL(pCliente, '') = '' OR CAST(n.Cliente AS CHAR) = pCliente OR c.Nombre LIKE CONCAT('%', pCliente, '%'))
       AND (pFechaDesde IS NULL OR n.FechaNDC >= DATE(pFechaDesde))
       AND (pFechaHasta IS NULL OR n.FechaNDC < DATE(pFechaHasta) + INTERVAL 1 DAY)
     ORDER BY n.FechaNDC, n.IdNDCE;
END //
DELIMITER ;
