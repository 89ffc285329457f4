-- Notas de crédito de un cliente con saldo por aplicar, con el nombre del cliente (042
-- clsMantNotasDeCredito.NDCVigentesPorCliente; la captura de pagos 050 las ofrece al cobrar); una cancelada no.
DROP PROCEDURE IF EXISTS sp_NDCVigentesPorCliente;
DELIMITER //
CREATE PROCEDURE sp_NDCVigentesPorCliente(IN pCliente INT)
BEGIN
    SELECT n.IdNDCE, n.NotaDeCredito, n.FechaNDC, n.Cliente, c.Nombre, n.IdVentaEO, n.FormaDePago, n.Moneda, n.TipoCambio,
           n.ImporteDevolucion, n.ImporteDevolucionMN, n.Descripcion, n.Complemento_UUID, n.ValorAplicado, n.ValorAplicadoMN,
           n.NotaPorSobrante
      FROM NotasDeCreditoE n
      JOIN AVI023CLI c ON c.Cliente = n.Cliente
     WHERE n.Cliente = pCliente AND n.ImporteDevolucion > n.ValorAplicado AND NOT n.Cancelada
     ORDER BY n.FechaNDC;
END //
DELIMITER ;
