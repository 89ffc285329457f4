-- El encabezado de una nota de crédito a cliente con el nombre del cliente (042
-- clsMantNotasDeCredito.DatosNotaDeCredito, tabla NDCE; 065 ucNotaDeCredito la consulta).
DROP PROCEDURE IF EXISTS sp_ObtieneNotaDeCreditoE;
DELIMITER //
CREATE PROCEDURE sp_ObtieneNotaDeCreditoE(IN pNotaDeCredito INT)
BEGIN
    SELECT n.IdNDCE, n.Descripcion, n.FechaNDC, n.Cliente, c.Nombre, '' AS IdVentaAplicada, n.Moneda, n.TipoCambio,
           n.ImporteDevolucion, n.ImporteDevolucionMN, n.Usuario
      FROM NotasDeCreditoE n JOIN AVI023CLI c ON c.Cliente = n.Cliente
     WHERE n.IdNDCE = pNotaDeCredito;
END //
DELIMITER ;
