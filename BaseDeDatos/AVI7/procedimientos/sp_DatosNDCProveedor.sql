-- Una nota de crédito de un proveedor (042 clsMantNDCProveedor.DatosNDCProveedor).
DROP PROCEDURE IF EXISTS sp_DatosNDCProveedor;
DELIMITER //
CREATE PROCEDURE sp_DatosNDCProveedor(IN pProveedor INT, IN pIdNDCE INT)
BEGIN
    SELECT n.Proveedor, p.Nombre, n.IdNDCE, n.Descripcion, n.FechaNDC AS Fecha, n.TipoDeDocumento, n.SFactura,
           n.NFactura, n.Moneda, n.TipoCambio, n.ImporteDevolucion AS Valor, n.Complemento_UUID AS UUID, n.IdCompraE,
           n.NombrePDF IS NOT NULL AS PDFCargado, n.NombrePDF, n.Usuario, n.FechaActualizacion
      FROM AVI032NDP n
      JOIN AVI010PRV p ON p.Proveedor = n.Proveedor
     WHERE n.Proveedor = pProveedor AND n.IdNDCE = pIdNDCE;
END //
DELIMITER ;
